Imports System.Drawing
Imports BrightIdeasSoftware
Imports TORDAREX

''' <summary>The file list, header list, Editor and Update Plan lists.</summary>
Public Class ListTests

    ''' <summary>
    ''' a.fits holds the four standard cards, OBJECT and END, which is six entries. b.fits adds
    ''' EXPTIME and FILTER for eight, so the tab title follows whichever file is chosen; FILTER is
    ''' b.fits' seventh card, at row index 6.
    ''' </summary>
    <Fact>
    Public Sub SelectingAFileShowsItsHeader()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim dir As String = Fits.Folder()
                   Ui.Load(f, Fits.Write(Path.Combine(dir, "a.fits"), Fits.Card("OBJECT", "'M31'")),
                           Fits.Write(Path.Combine(dir, "b.fits"), Fits.Card("OBJECT", "'M42'"), Fits.Card("EXPTIME", "30.0"), Fits.Card("FILTER", "'Red'")))
                   Ui.Choose(f.FileListOLV, 0)
                   Assert.Equal("Header Entries (6)", f.HeaderTab.Text)
                   Ui.Choose(f.FileListOLV, 1)
                   Assert.Equal("Header Entries (8)", f.HeaderTab.Text)
                   Assert.Contains("'M42", f.HeaderValsOLV1.Items(Ui.Row(f, "OBJECT")).SubItems(2).Text)
                   Assert.Equal("FILTER", f.HeaderValsOLV1.Items(6).SubItems(1).Text.Trim())

                   Dim tip As String = Nothing
                   AddHandler f.HeaderValsOLV1.CellToolTipShowing, Sub(s, e) tip = e.Text
                   Ui.Hover(f.HeaderValsOLV1, Ui.Row(f, "EXPTIME"), 1)
                   ' EXPTIME is b.fits' sixth card, after SIMPLE, BITPIX, NAXIS, NAXIS1 and
                   ' OBJECT, so the tooltip's line number counts from 1.
                   Assert.Contains("b.fits - Line # 6", tip)
                   Assert.Contains("EXPTIME = ", tip)
               End Sub)
    End Sub

    ''' <summary>
    ''' Three files are loaded with none checked. All, None, a single checked box and Invert each
    ''' update the selected count, and the Process Files tab title carries the same count.
    ''' </summary>
    <Fact>
    Public Sub CheckingFilesFollowsTheBoxesAndButtons()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim dir As String = Fits.Folder()
                   Ui.Load(f, Fits.Write(Path.Combine(dir, "a.fits")), Fits.Write(Path.Combine(dir, "b.fits")), Fits.Write(Path.Combine(dir, "c.fits")))
                   Assert.Equal("3", f.fileCountMsg.Text)
                   Ui.Click(f.AllButton)
                   Assert.Equal(3, f.FileListOLV.CheckedItems.Count)
                   Assert.Equal("3", f.SelectCountMsg.Text)
                   Ui.Click(f.NoneButton)
                   Assert.Equal("0", f.SelectCountMsg.Text)
                   f.FileListOLV.Items(1).Checked = True
                   Ui.Pump()
                   Assert.Equal("1", f.SelectCountMsg.Text)
                   Assert.Equal("Process Files (1)", f.RunStatsTab.Text)
                   ' Inverting when only row 1 is checked leaves rows 0 and 2 checked, and
                   ' CheckedIndices lists them in that order.
                   Ui.Click(f.InvertButton)
                   Assert.Equal({0, 2}, f.FileListOLV.CheckedIndices.Cast(Of Integer)().ToArray())
                   Assert.Equal("2", f.SelectCountMsg.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Each keyword's value must open the cell editor type the map below gives: text, unsigned and
    ''' signed spinners, a real-number editor or a date picker. Escape closes each editor, so the
    ''' next choice starts with none open.
    ''' </summary>
    <Fact>
    Public Sub EditingAValueGivesTheEditorOfItsType()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Ui.Load(f, Fits.Write(Path.Combine(Fits.Folder(), "m31.fits"),
                                         Fits.Card("OBJECT", "'M31'"), Fits.Card("XBINNING", "1"), Fits.Card("BLANK", "-32768"),
                                         Fits.Card("CCD-TEMP", "-20.5"), Fits.Card("BSCALE", "1.5"), Fits.Card("DATE", "'2024-05-06'")))
                   ' BSCALE is left out of this map and is checked on its own further down.
                   Dim types As New Dictionary(Of String, Type) From {
                       {"OBJECT", GetType(TextBox)}, {"XBINNING", GetType(Form1.UintUpDownFW)}, {"BLANK", GetType(Form1.IntUpDownFW)},
                       {"CCD-TEMP", GetType(Form1.FloatCellEditorFW)}, {"DATE", GetType(DateTimePicker)}}
                   For Each kind In types
                       Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, kind.Key))
                       Ui.ClickCell(f.EditValOLV, 0, 2)
                       Assert.IsType(kind.Value, Ui.Editor(f))
                       Ui.Press(Ui.Editor(f), Keys.Escape)
                   Next

                   ' A real is edited within the library's Min and Max, and the entry shows as changed.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "CCD-TEMP"))
                   Ui.ClickCell(f.EditValOLV, 0, 2)
                   Dim temp = DirectCast(Ui.Editor(f), Form1.FloatCellEditorFW)
                   ' The editor's range of -100 to 50 for CCD-TEMP is the library's Min and Max,
                   ' and the editor opens on the card's own -20.5.
                   Assert.Equal(-100D, temp.Minimum)
                   Assert.Equal(50D, temp.Maximum)
                   Assert.Equal(-20.5, temp.Value)
                   temp.Value = -15.25
                   ' Enter must end cell editing, mark the Editor row with the "Changed" image and
                   ' put -15.25 into the value cell.
                   Ui.Press(temp, Keys.Enter)
                   Assert.False(f.EditValOLV.IsCellEditing)
                   Assert.Equal("Changed", f.EditValOLV.Items(0).ImageKey)
                   Assert.Equal("-15.25", f.EditValOLV.Items(0).SubItems(2).Text.Trim())

                   ' A number the library gives no range keeps its value in the editor.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "BSCALE"))
                   Ui.ClickCell(f.EditValOLV, 0, 2)
                   ' BSCALE's 1.5 is read into the same float editor, and the editor keeps that
                   ' value as given.
                   Assert.Equal(1.5, DirectCast(Ui.Editor(f), Form1.FloatCellEditorFW).Value)
                   Ui.Press(Ui.Editor(f), Keys.Escape)

                   ' One digit typed over a spin editor standing at its lower limit is taken on Enter.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "XBINNING"))
                   ' The map sends XBINNING to the unsigned spin editor, and its card holds 1.
                   Ui.EnterValue(f, 3)
                   Assert.Equal("3", f.EditValOLV.Items(0).SubItems(2).Text.Trim())

                   ' A text value typed in the editor is taken on Enter.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "OBJECT"))
                   Ui.EnterValue(f, "'M42'")
                   Assert.Equal("'M42'", f.EditValOLV.Items(0).SubItems(2).Text)
                   Assert.Equal("Changed", f.EditValOLV.Items(0).ImageKey)

                   ' A value its type cannot take still opens that type's editor.
                   Ui.Load(f, Fits.Write(Path.Combine(Fits.Folder(), "odd.fits"), Fits.Card("XBINNING", "-2"), Fits.Card("BLANK", "'none'"), Fits.Card("DATE", "'sometime'")))
                   For Each kind In {"XBINNING", "BLANK", "DATE"}
                       Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, kind))
                       Ui.ClickCell(f.EditValOLV, 0, 2)
                       Assert.IsType(types(kind), Ui.Editor(f))
                       Ui.Press(Ui.Editor(f), Keys.Escape)
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' The plan gets one Insert taken from the library combo and one Delete taken from a header
    ''' row.
    ''' </summary>
    <Fact>
    Public Sub ThePlanListsItsEntriesAndRemovesTheCheckedOnes()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Ui.Load(f, Fits.Write(Path.Combine(Fits.Folder(), "m31.fits"), Fits.Card("OBJECT", "'M31'"), Fits.Card("EXPTIME", "30.0")))
                   Ui.Pick(f.NewLibKeywordCombo, "FILTER")
                   Ui.EnterValue(f, "'Red'")
                   Ui.Click(f.PlanInsertBut)
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "OBJECT"))
                   Ui.Click(f.PlanDelBut)

                   Assert.Equal("Update Plan (2)", f.ViewUpdatesTab.Text)
                   Assert.Equal("2", f.EntryCountMsg.Text)
                   Assert.Equal({"Insert", "Delete"}, f.NewHeaderOLV.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(5).Text).ToArray())
                   ' FILTER comes from the library combo with no padding, while OBJECT keeps the
                   ' eight-column padding of the card it was taken from.
                   Assert.Equal({"FILTER", "OBJECT  "}, f.NewHeaderOLV.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())
                   Dim tip As String = Nothing
                   AddHandler f.NewHeaderOLV.CellToolTipShowing, Sub(s, e) tip = e.Text
                   ' Row 1 is the Delete entry, and its tooltip describes the header records that
                   ' the delete will match.
                   Ui.Hover(f.NewHeaderOLV, 1, 1)
                   Assert.StartsWith("Delete Header Records matching:", tip)

                   Ui.Click(f.AllPlanEntriesBut)
                   Assert.Equal(2, f.NewHeaderOLV.CheckedItems.Count)
                   Assert.Equal("2", f.SelEntryCountMsg.Text)
                   Ui.Click(f.NoPlanEntriesBut)
                   Assert.Equal("0", f.SelEntryCountMsg.Text)
                   f.NewHeaderOLV.Items(0).Checked = True
                   Ui.Pump()
                   Assert.Equal("1", f.SelEntryCountMsg.Text)
                   ' The Yes answer is queued before the click so that the removal is confirmed.
                   ' Only the checked Insert at row 0 is removed, which leaves the Delete and a
                   ' count of 1.
                   Ui.Answer("Yes")
                   Ui.Click(f.RemovePlansBut)
                   Assert.Equal({"Delete"}, f.NewHeaderOLV.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(5).Text).ToArray())
                   Assert.Equal("1", f.EntryCountMsg.Text)
               End Sub)
    End Sub
End Class
