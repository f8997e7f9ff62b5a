Imports TORDAREX

''' <summary>Loading and removing files.</summary>
Public Class LoadTests

    Private Shared Function Names(f As Form1) As String()
        ' Returns the names as they appear in the file list, in list order, without their folders.
        Return f.FileListOLV.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>
    ''' Of the four paths, the text file and a path that was never written are left out. The header
    ''' shown has six entries, so it is c.fts with its OBJECT card, the last file listed, and the
    ''' input folder box takes the folder with a trailing slash.
    ''' </summary>
    <Fact>
    Public Sub FilesNamedOnTheCommandLineAreListed()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim dir As String = Fits.Folder()
                   Dim notes As String = Path.Combine(dir, "notes.txt")
                   File.WriteAllText(notes, "not FITS")
                   Ui.Load(f, Fits.Write(Path.Combine(dir, "a.fits")), notes, Path.Combine(dir, "gone.fits"),
                           Fits.Write(Path.Combine(dir, "c.fts"), Fits.Card("OBJECT", "'M42'")))
                   Assert.Equal({"a.fits", "c.fts"}, Names(f))
                   Assert.Equal("Header Entries (6)", f.HeaderTab.Text)
                   Assert.Equal(dir & "/", f.TBFolderIn.Text)
                   Assert.False(f.AppendFilesChk.Checked)
               End Sub)
    End Sub

    ''' <summary>
    ''' The dialog's answer of a and b lists both files. The header tab shows six entries, which are
    ''' those of b.fits, the last file picked.
    ''' </summary>
    <Fact>
    Public Sub TheLoadButtonListsThePickedFiles()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim dir As String = Fits.Folder()
                   Dim a As String = Fits.Write(Path.Combine(dir, "a.fits"))
                   Dim b As String = Fits.Write(Path.Combine(dir, "b.fits"), Fits.Card("OBJECT", "'M42'"))
                   Ui.AnswerFiles(a, b)
                   Ui.Click(f.LoadImages)
                   Assert.Equal({"a.fits", "b.fits"}, Names(f))
                   Assert.Equal("Header Entries (6)", f.HeaderTab.Text)
                   Assert.Equal(dir & "/", f.TBFolderIn.Text)

                   ' Append keeps the list and skips a file already loaded.
                   f.AppendFilesChk.Checked = True
                   ' b is offered again together with a new c.fits. With append on, b is not
                   ' listed twice, and the header becomes c's seven entries: the four standard
                   ' cards, OBJECT, FILTER and END.
                   Ui.AnswerFiles(b, Fits.Write(Path.Combine(dir, "c.fits"), Fits.Card("OBJECT", "'M1'"), Fits.Card("FILTER", "'V'")))
                   Ui.Click(f.LoadImages)
                   Assert.Equal({"a.fits", "b.fits", "c.fits"}, Names(f))
                   Assert.Equal("Header Entries (7)", f.HeaderTab.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Dropping a .fit file together with a text file is accepted with DragDropEffects.All. Only
    ''' a.fit is listed, the message counts one file loaded and one ignored, and a.fit's five
    ''' entries are the standard cards plus END.
    ''' </summary>
    <Fact>
    Public Sub DroppedFitsFilesAreLoadedAndOthersReported()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim dir As String = Fits.Folder()
                   Dim notes As String = Path.Combine(dir, "notes.txt")
                   File.WriteAllText(notes, "not FITS")
                   Dim files As New DataObject(DataFormats.FileDrop, New String() {Fits.Write(Path.Combine(dir, "a.fit")), notes})
                   Assert.Equal(DragDropEffects.All, Ui.Drop(f.FileListOLV, files))
                   Assert.Equal({"a.fit"}, Names(f))
                   Assert.Equal("Finished loading 1 files. 1 non FITS files ignored", f.MessageTextBox.Text)
                   Assert.Equal("Header Entries (5)", f.HeaderTab.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Checking the first two of three files and confirming with Yes leaves c.fits, whose seven
    ''' entries then fill the header list. Removing that last file empties both lists.
    ''' </summary>
    <Fact>
    Public Sub RemovingCheckedFilesKeepsTheRestWithTheirHeaders()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim dir As String = Fits.Folder()
                   Ui.Load(f, Fits.Write(Path.Combine(dir, "a.fits")),
                           Fits.Write(Path.Combine(dir, "b.fits"), Fits.Card("OBJECT", "'M42'")),
                           Fits.Write(Path.Combine(dir, "c.fits"), Fits.Card("OBJECT", "'M1'"), Fits.Card("FILTER", "'V'")))
                   f.FileListOLV.Items(0).Checked = True
                   f.FileListOLV.Items(1).Checked = True
                   Ui.Answer("Yes")
                   Ui.Click(f.RemoveFileButton)
                   Assert.Equal({"c.fits"}, Names(f))
                   Assert.Equal("Header Entries (7)", f.HeaderTab.Text)
                   Assert.Equal("1", f.fileCountMsg.Text)

                   f.FileListOLV.Items(0).Checked = True
                   Ui.Answer("Yes")
                   Ui.Click(f.RemoveFileButton)
                   Assert.Empty(Names(f))
                   Assert.Equal(0, f.HeaderValsOLV1.Items.Count)
               End Sub)
    End Sub

    ''' <summary>
    ''' Forty HISTORY cards, the four standard cards and END make 45 cards, or 3600 bytes, so the
    ''' header spans two 2880-byte blocks. Loading the file twice with append on lists it once, and
    ''' END at row 44 shows that the header was read past the first block.
    ''' </summary>
    <Fact>
    Public Sub AFileLoadedAgainIsReloadedAndLongHeadersAreReadToEnd()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim cards = Enumerable.Range(1, 40).Select(Function(i) Fits.Card("HISTORY", "'step " & i & "'")).ToArray()
                   Dim big As String = Fits.Write(Path.Combine(Fits.Folder(), "big.fits"), cards)
                   f.AppendFilesChk.Checked = True
                   f.LoadOneFile(big)
                   f.LoadOneFile(big)
                   Ui.Pump()
                   Assert.Equal({"big.fits"}, Names(f))
                   Assert.Equal("Header Entries (45)", f.HeaderTab.Text)
                   Assert.Equal("END", f.HeaderValsOLV1.Items(44).SubItems(1).Text.Trim())
               End Sub)
    End Sub
End Class
