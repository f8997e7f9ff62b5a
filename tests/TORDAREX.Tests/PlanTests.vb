Imports System.Text
Imports TORDAREX

''' <summary>Planning changes and applying them to the checked files.</summary>
Public Class PlanTests

    Private Shared Function Plan(f As Form1) As String()
        ' Each plan row reads as its action column, SubItems(5), followed by its trimmed keyword
        ' column, SubItems(1); for example "Insert TELESCOP".
        Return f.NewHeaderOLV.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(5).Text & " " & i.SubItems(1).Text.Trim()).ToArray()
    End Function

    Private Shared Function DataOf(path As String) As Byte()
        ' Finds the END card in 80-byte steps, rounds the header up to whole 2880-byte blocks and
        ' returns the Fits.Data.Length bytes that follow. With END as card 7 the header takes
        ' (7*80+80+2879)\2880 = 1 block, so the data is read from byte 2880; with END as card 36
        ' it takes 2 blocks.
        Dim bytes As Byte() = File.ReadAllBytes(path)
        Dim text As String = Encoding.ASCII.GetString(bytes)
        ' First throws if no card starts with END, so a file whose header lost its END fails the
        ' test here.
        Dim endCard As Integer = Enumerable.Range(0, text.Length \ 80).First(Function(i) text.Substring(i * 80, 8) = "END     ")
        Dim blocks As Integer = (endCard * 80 + 80 + 2879) \ 2880
        Return bytes.Skip(blocks * 2880).Take(Fits.Data.Length).ToArray()
    End Function

    ''' <summary>
    ''' One plan holds one action of each kind, and the file is then saved over itself. The test
    ''' checks every card's layout, the block padding, the untouched data unit, the log and the
    ''' processed counts.
    ''' </summary>
    <Fact>
    Public Sub EachPlannedChangeIsWrittenToTheCheckedFile()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim m31 As String = Fits.Write(Path.Combine(Fits.Folder(), "m31.fits"),
                        Fits.Card("OBJECT", "'M31'", "target"), Fits.Card("EXPTIME", "120.0", "seconds"), Fits.Card("FILTER", "'Red'", "filter"))
                   Ui.Load(f, m31)
                   ' Insert a library keyword with a value.
                   Ui.Pick(f.NewLibKeywordCombo, "TELESCOP")
                   Ui.EnterValue(f, "'Scope'")
                   Ui.Click(f.PlanInsertBut)
                   ' Modify the selected card.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "OBJECT"))
                   Ui.EnterValue(f, "'M42'")
                   Ui.Click(f.PlanUpdateBut)
                   ' Replace the value of a keyword.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "EXPTIME"))
                   Ui.EnterValue(f, 60.5)
                   Ui.Click(f.PlanReplaceBut)
                   ' Delete a card.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "FILTER"))
                   Ui.Click(f.PlanDelBut)
                   ' The plan keeps the actions in the order they were added.
                   Assert.Equal({"Insert TELESCOP", "Modify OBJECT", "Replace EXPTIME", "Delete FILTER"}, Plan(f))

                   f.FileListOLV.Items(0).Checked = True
                   f.OverWriteCB.Checked = True
                   Ui.Click(f.SaveButton)

                   Dim cards = Fits.Cards(m31)
                   ' Every card read back must still be exactly 80 characters long.
                   Assert.All(cards, Sub(c) Assert.Equal(80, c.Length))
                   ' The Modify writes 'M42' left-justified in 20 columns, the layout Fits.Card
                   ' uses for quoted values, and OBJECT keeps its comment.
                   Assert.Equal("OBJECT  = 'M42'                / target", cards(4).TrimEnd())
                   ' The Replace writes 60.5 right-justified in 20 columns, and EXPTIME keeps its
                   ' comment.
                   Assert.Equal("EXPTIME =                 60.5 / seconds", cards(5).TrimEnd())
                   ' The inserted card follows EXPTIME, the last card left before END, and it
                   ' carries no comment.
                   Assert.Equal("TELESCOP= 'Scope'", cards(6).TrimEnd())
                   Assert.StartsWith("END     ", cards(7))
                   ' The file ends with eight cards: four standard cards, OBJECT, EXPTIME,
                   ' TELESCOP and END; FILTER is gone.
                   Assert.Equal(8, cards.Count)
                   ' The header still fits one 2880-byte block. The data unit from Fits.Write is
                   ' 3000 data bytes plus 2880 - 120 = 2760 zero bytes, 5760 bytes in all.
                   Assert.Equal(2880 + 5760, New FileInfo(m31).Length)
                   ' Eight cards take 640 bytes, and the rest of the header block must be ASCII
                   ' spaces, so no text of the deleted card is left behind.
                   Assert.Equal(New String(" "c, 2880 - 640), Encoding.ASCII.GetString(File.ReadAllBytes(m31), 640, 2880 - 640))
                   ' The data unit must come through byte for byte after the header was rewritten.
                   Assert.Equal(Fits.Data, DataOf(m31))

                   Dim log As String = String.Join(Environment.NewLine, f.LogLB.Items.Cast(Of String)())
                   ' The log holds one line for each action plus the completion line, and each
                   ' processed count is 1 for one file.
                   For Each line In {"Inserted: TELESCOP", "Updated : OBJECT", "Replaced: EXPTIME", "Deleted : FILTER", "Update Run Complete"}
                       Assert.Contains(line, log)
                   Next
                   Assert.Equal("1", f.ProcInsertsTB.Text)
                   Assert.Equal("1", f.ProcUpdatesTB.Text)
                   Assert.Equal("1", f.ProcReplaceOutTB.Text)
                   Assert.Equal("1", f.ProcRecordDeletesTB.Text)
                   Assert.Equal("1", f.ProcFilesUpdatedTB.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Each plan button is given input it must refuse, in an order where each step leaves the form
    ''' ready for the next one. At the end only the two accepted actions remain in the plan.
    ''' </summary>
    <Fact>
    Public Sub ThePlanButtonsRefuseWhatCannotBeApplied()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Ui.Load(f, Fits.Write(Path.Combine(Fits.Folder(), "m31.fits"),
                        Fits.Card("OBJECT", "'M31'", "target"), Fits.Card("DATE", "'2024-05-06'", "written")))
                   ' Replace needs a selected card.
                   Ui.Pick(f.NewLibKeywordCombo, "FILTER")
                   Ui.EnterValue(f, "'Red'")
                   ' FILTER is not in the header, so no header card is selected for the Replace to
                   ' act on.
                   Ui.Click(f.PlanReplaceBut)
                   Assert.Equal("Cannot Replace. No target record selected in Header.", f.MessageTextBox.Text)
                   ' Insert needs a value and takes each entry once.
                   Ui.Click(f.PlanInsertBut)
                   ' The first click adds the Insert, and the second click, for the same entry, is
                   ' refused.
                   Ui.Click(f.PlanInsertBut)
                   Assert.Equal("FILTER Insert already exists in plan. Not added.", f.MessageTextBox.Text)
                   ' OBSERVER is picked but no value is entered, so its Insert is refused.
                   Ui.Pick(f.NewLibKeywordCombo, "OBSERVER")
                   Ui.Click(f.PlanInsertBut)
                   Assert.StartsWith("No value entered", f.MessageTextBox.Text)
                   ' A locked keyword is neither inserted nor deleted.
                   Ui.Pick(f.NewLibKeywordCombo, "BITPIX")
                   Ui.Click(f.PlanInsertBut)
                   Assert.Equal("Cannot Insert Locked Keyword", f.MessageTextBox.Text)
                   ' Modify needs the card's own keyword and a changed value.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "OBJECT"))
                   ' OBJECT reaches the Editor with its header value unchanged, which leaves
                   ' Update nothing to change.
                   Ui.Click(f.PlanUpdateBut)
                   Assert.StartsWith("Update requires Editor data and header data to be different", f.MessageTextBox.Text)
                   ' Picking OBSERVER with a value keeps OBJECT selected in the header, so the
                   ' header keyword and the editor keyword differ.
                   Ui.Pick(f.NewLibKeywordCombo, "OBSERVER")
                   Ui.EnterValue(f, "'Me'")
                   Ui.Click(f.PlanUpdateBut)
                   Assert.StartsWith("Cannot plan Update. Header keyword and editor keyword are different.", f.MessageTextBox.Text)
                   ' Delete follows the library and takes each card once.
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "DATE"))
                   Ui.Click(f.PlanDelBut)
                   Assert.StartsWith("DATE", f.MessageTextBox.Text)
                   Assert.EndsWith("cannot be deleted according to Library. ", f.MessageTextBox.Text)
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "OBJECT"))
                   Ui.Click(f.PlanDelBut)
                   ' The second Delete of the same card is refused with a message that begins with
                   ' a space.
                   Ui.Click(f.PlanDelBut)
                   Assert.Equal(" Matching deletion already exists in Update Plan. Not added.", f.MessageTextBox.Text)
                   Assert.Equal({"Insert FILTER", "Delete OBJECT"}, Plan(f))
               End Sub)
    End Sub

    ''' <summary>
    ''' Two files are saved to a separate output folder with Save All and load-saved on. The test
    ''' checks the overwrite prompt for No and for Yes, that the source is left unchanged, and that
    ''' a run goes on after a file saved over its own path.
    ''' </summary>
    <Fact>
    Public Sub TheOutputFolderTakesTheFilesAndAsksBeforeOverwriting()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim dir As String = Fits.Folder(), outDir As String = Fits.Folder()
                   Dim a As String = Fits.Write(Path.Combine(dir, "a.fits"), Fits.Card("OBJECT", "'M31'", "target"))
                   Dim b As String = Fits.Write(Path.Combine(dir, "b.fits"), Fits.Card("OBJECT", "'M1'", "other"))
                   Ui.Load(f, a, b)
                   ' The folder dialog opens on the input folder; OK makes it the output folder.
                   Ui.Answer("OK")
                   Ui.Click(f.SaveArrowBut)
                   Assert.False(f.InputPathCB.Checked)
                   ' The comparison first turns a "/\" join into a single backslash. The folder
                   ' must be the input folder, since the dialog opens there and OK keeps it.
                   Assert.Equal(dir & "\", f.TBFolderOut.Text.Replace("/\", "\"))
                   f.InputPathCB.Checked = True
                   Assert.Equal("Input", f.TBFolderOut.Text)
                   ' Unchecking Input brings back the last chosen folder.
                   Global.TORDAREX.My.MySettings.Default.lastTBFolderOut = outDir & "/"
                   f.InputPathCB.Checked = False
                   Assert.Equal(outDir & "/", f.TBFolderOut.Text)

                   Ui.Choose(f.FileListOLV, 0)
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "OBJECT"))
                   Ui.EnterValue(f, "'M42'")
                   Ui.Click(f.PlanUpdateBut)
                   ' Every file is checked. With Save All on, unchanged files are written too, as
                   ' b.fits shows below; with load-saved on, the saved files are added to the
                   ' list.
                   Ui.Click(f.AllButton)
                   f.SaveAllCB.Checked = True
                   f.loadSavedCB.Checked = True
                   ' A file already in outDir under a.fits' name makes the save ask before
                   ' overwriting it.
                   File.WriteAllText(Path.Combine(outDir, "a.fits"), "an older file")

                   ' Overwrite is off: the existing output is skipped when the answer is No.
                   Ui.Answer("No")
                   Ui.Click(f.SaveButton)
                   Assert.Equal("an older file", File.ReadAllText(Path.Combine(outDir, "a.fits")))
                   ' b.fits does not hold the planned card, since it has 'M1' with the comment
                   ' other, yet it is still written, byte for byte the same as its source.
                   Assert.Equal(File.ReadAllBytes(b), File.ReadAllBytes(Path.Combine(outDir, "b.fits")))

                   ' Yes overwrites it; the source keeps its card, and the saved files are loaded.
                   Ui.Answer("Yes")
                   Ui.Answer("Yes")
                   Ui.Click(f.SaveButton)
                   Assert.Equal("OBJECT  = 'M42'                / target", Fits.Cards(Path.Combine(outDir, "a.fits"))(4).TrimEnd())
                   Assert.Equal("OBJECT  = 'M31'                / target", Fits.Cards(a)(4).TrimEnd())
                   ' The two source files plus the two saved files loaded back give four rows.
                   Assert.Equal(4, f.FileListOLV.Items.Count)

                   ' A file saved over its source leaves Save All copying the next, unchanged one.
                   Dim c As String = Fits.Write(Path.Combine(dir, "c.fits"))
                   f.LoadOneFile(c)
                   Ui.Click(f.NoneButton)
                   ' Row 4 is c.fits, just loaded, and row 2 is one of the files loaded back from
                   ' outDir, so its output path is the same as its own path.
                   f.FileListOLV.Items(2).Checked = True
                   f.FileListOLV.Items(4).Checked = True
                   Ui.Click(f.SaveButton)
                   ' c.fits must reach outDir unchanged even though the file before it was written
                   ' over its own source.
                   Assert.Equal(File.ReadAllBytes(c), File.ReadAllBytes(Path.Combine(outDir, "c.fits")))
               End Sub)
    End Sub

    <Fact>
    Public Sub HeadersGrowAndShrinkByBlocksAndModifyMatchesTheExactCard()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim dir As String = Fits.Folder()
                   ' 4 + 31 cards and END fill one block; 4 + 32 cards and END need two, and FILTER keeps the insert out.
                   Dim full As String = Fits.Write(Path.Combine(dir, "full.fits"), Enumerable.Range(1, 31).Select(Function(i) Fits.Card("HISTORY", "'step " & i & "'")).ToArray())
                   ' Four standard cards, 30 COMMENT cards, FILTER, OBJECT and END make 37 cards,
                   ' or 2960 bytes, which needs two blocks.
                   Dim twoBlocks As String = Fits.Write(Path.Combine(dir, "two.fits"), Enumerable.Range(1, 30).Select(Function(i) Fits.Card("COMMENT", "'note " & i & "'")).Concat({Fits.Card("FILTER", "'V'"), Fits.Card("OBJECT", "'M31'", "other")}).ToArray())
                   Dim exact As String = Fits.Write(Path.Combine(dir, "exact.fits"), Fits.Card("OBJECT", "'M31'", "target"))
                   Ui.Load(f, full, twoBlocks, exact)
                   Ui.Choose(f.FileListOLV, 2)
                   Ui.Choose(f.HeaderValsOLV1, Ui.Row(f, "OBJECT"))
                   Ui.EnterValue(f, "'M42'")
                   Ui.Click(f.PlanUpdateBut)
                   Ui.Pick(f.NewLibKeywordCombo, "FILTER")
                   Ui.EnterValue(f, "'Red'")
                   Ui.Click(f.PlanInsertBut)
                   Ui.Choose(f.FileListOLV, 1)
                   ' Row 4 of two.fits is its first COMMENT card, so this plans a Delete of that
                   ' exact card.
                   Ui.Choose(f.HeaderValsOLV1, 4)
                   Ui.Click(f.PlanDelBut)
                   Ui.Click(f.AllButton)
                   f.OverWriteCB.Checked = True
                   Ui.Click(f.SaveButton)

                   ' The insert that does not fit adds a block; END follows it.
                   Assert.Equal(2880 * 2 + 5760, New FileInfo(full).Length)
                   ' FILTER is placed at index 35, after the 4 + 31 cards that came before it,
                   ' with END at 36. The file grows to two header blocks plus the 5760-byte data
                   ' unit, and the data still follows the new header end.
                   Assert.Equal("FILTER  = 'Red'", Fits.Cards(full)(35).TrimEnd())
                   ' The count stays at 37, so the Delete planned from two.fits' COMMENT card
                   ' removed nothing from full.fits.
                   Assert.Equal(37, Fits.Cards(full).Count)
                   Assert.Equal(Fits.Data, DataOf(full))
                   ' The delete that frees a block removes it; the Modify left a card that only looked alike.
                   Assert.Equal(2880 + 5760, New FileInfo(twoBlocks).Length)
                   ' Losing one COMMENT card leaves 36 cards, exactly one block. OBJECT moves from
                   ' index 35 to 34 and keeps 'M31' with the comment other, because the Modify was
                   ' planned from the card 'M31' with the comment target.
                   Assert.Equal(36, Fits.Cards(twoBlocks).Count)
                   Assert.Equal("OBJECT  = 'M31'                / other", Fits.Cards(twoBlocks)(34).TrimEnd())
                   Assert.Equal(Fits.Data, DataOf(twoBlocks))
                   Assert.Equal("OBJECT  = 'M42'                / target", Fits.Cards(exact)(4).TrimEnd())
               End Sub)
    End Sub

    <Fact>
    Public Sub TheRunLogIsSavedCopiedAndLoaded()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   ' The log file is deleted first, so the lines read back below come from this
                   ' run alone.
                   Dim logFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "FITS4Win2", "TORDAREX_Process_Log.txt")
                   If File.Exists(logFile) Then File.Delete(logFile)
                   Ui.Load(f, Fits.Write(Path.Combine(Fits.Folder(), "m31.fits"), Fits.Card("OBJECT", "'M31'")))
                   Ui.Pick(f.NewLibKeywordCombo, "FILTER")
                   Ui.EnterValue(f, "'Red'")
                   Ui.Click(f.PlanInsertBut)
                   Ui.Click(f.AllButton)
                   f.OverWriteCB.Checked = True
                   f.saveLogCB.Checked = True
                   Ui.Click(f.SaveButton)
                   Dim saved As String() = File.ReadAllLines(logFile)
                   ' The saved file holds exactly the lines of the log list, in the same order.
                   Assert.Equal(f.LogLB.Items.Cast(Of String)().ToArray(), saved)
                   Assert.Contains(saved, Function(l) l.Contains(": Inserted: FILTER"))

                   Ui.Click(f.ClipCpyBut)
                   ' Copying to the clipboard ends every line, the last one included, with
                   ' vbNewLine.
                   Assert.Equal(String.Concat(saved.Select(Function(l) l & vbNewLine)), Clipboard.GetText())
                   f.LogLB.Items.Clear()
                   ' Loading from the clipboard refills the cleared list with the same lines and
                   ' checks LogLoadedCB.
                   Ui.Click(f.ClipLoadBut)
                   Assert.Equal(saved, f.LogLB.Items.Cast(Of String)().ToArray())
                   Assert.True(f.LogLoadedCB.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub StopEndsTheRunBetweenFiles()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim dir As String = Fits.Folder()
                   Dim a As String = Fits.Write(Path.Combine(dir, "a.fits"), Fits.Card("OBJECT", "'M31'"))
                   Dim b As String = Fits.Write(Path.Combine(dir, "b.fits"), Fits.Card("OBJECT", "'M1'"))
                   Ui.Load(f, a, b)
                   Ui.Pick(f.NewLibKeywordCombo, "FILTER")
                   Ui.EnterValue(f, "'Red'")
                   Ui.Click(f.PlanInsertBut)
                   Ui.Click(f.AllButton)
                   f.OverWriteCB.Checked = True
                   ' STOP, shown in START's place, is pressed while the first file is being processed.
                   Dim stopAt As Drawing.Point
                   ' A 1 ms WinForms timer polls during the run for the moment to press STOP.
                   Dim t As New Windows.Forms.Timer With {.Interval = 1}
                   AddHandler t.Tick, Sub()
                                          ' The click is made only once STOP is visible and the
                                          ' log shows a "Source File Check" line. t.Stop comes
                                          ' first so the handler clicks once only.
                                          If f.CancelBut.Visible AndAlso f.LogLB.Items.Cast(Of String)().Any(Function(l) l.Contains("Source File Check")) Then
                                              t.Stop()
                                              ' The location is taken at the moment of the click,
                                              ' while STOP is shown.
                                              stopAt = f.CancelBut.Location
                                              f.CancelBut.PerformClick()
                                          End If
                                      End Sub
                   t.Start()
                   Ui.Click(f.SaveButton)
                   ' a.fits had 6 cards and now has 7, so the first file was finished with its
                   ' insert. b.fits keeps its 6, so no file after the stop was changed.
                   Assert.Equal(7, Fits.Cards(a).Count)
                   Assert.Equal(6, Fits.Cards(b).Count)
                   Assert.Equal(f.SaveButton.Location, stopAt)
                   ' Each log line has a prefix that ends at the first ": ", so only the text
                   ' after it is matched, and matched whole.
                   Assert.Contains("Update Run Stopped by you, before completion.", f.LogLB.Items.Cast(Of String)().Select(Function(l) l.Substring(l.IndexOf(": ") + 2)))
               End Sub)
    End Sub
End Class
