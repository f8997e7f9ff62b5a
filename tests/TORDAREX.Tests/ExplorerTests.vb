Imports Microsoft.WindowsAPICodePack.Shell
Imports TORDAREX

''' <summary>The File Explorer tab.</summary>
Public Class ExplorerTests

    ''' <summary>
    ''' Every folder these tests open goes through this method, so the form's navigation state is
    ''' read only after Ui.Pump has run.
    ''' </summary>
    Private Shared Sub Open(f As Form1, folder As String)
        f.ExplorerBrowser.Navigate(ShellFileSystemFolder.FromFolderPath(folder))
        Ui.Pump()
    End Sub

    ''' <summary>
    ''' Two new temporary folders from Fits.Folder are opened in turn. The test then walks the
    ''' navigation log with Back, Forward and the history list, and after each move it checks
    ''' lastNavFolder, the Enabled state of the buttons and the text of the list.
    ''' </summary>
    <Fact>
    Public Sub BackForwardAndHistoryFollowTheNavigationLog()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim first As String = Fits.Folder(), second As String = Fits.Folder()
                   Dim back = Ui.Part(Of Button)(f, "BackButton"), forward = Ui.Part(Of Button)(f, "ForwardButton")
                   Dim history = Ui.Part(Of ComboBox)(f, "navigationHistoryCombo")
                   Open(f, first)
                   Open(f, second)
                   Assert.Equal(second, f.lastNavFolder)
                   Assert.True(back.Enabled)
                   Assert.False(forward.Enabled)
                   Assert.Equal(second, history.Text)
                   Ui.Click(back)
                   Ui.Pump()
                   Assert.Equal(first, f.lastNavFolder)
                   Assert.True(forward.Enabled)
                   Assert.Equal(first, history.Text)
                   Ui.Click(forward)
                   Ui.Pump()
                   Assert.Equal(second, f.lastNavFolder)
                   history.SelectedIndex = history.Items.IndexOf(first)
                   Ui.Pump()
                   Assert.Equal(first, f.lastNavFolder)
                   ' Five navigations over two folders leave three entries in the history list.
                   Assert.Equal(3, history.Items.Count)

                   ' The folder left on close is the one opened next time.
                   f.Close()
                   ' resetSettings:=False keeps the saved settings. The second form must therefore
                   ' start in the folder the first form left, which after the history pick is the
                   ' first folder.
                   Dim g As Form1 = Ui.Start(resetSettings:=False)
                   Assert.Equal(first, g.lastNavFolder)
               End Sub)
    End Sub

    ''' <summary>
    ''' The folder holds two FITS files, a text file and a subfolder. The status therefore counts
    ''' four items, while only the two .fits rows are selected.
    ''' </summary>
    <Fact>
    Public Sub SelectedFilesAreCountedAndLoadWhenDropped()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Dim dir As String = Fits.Folder()
                   Fits.Write(Path.Combine(dir, "a.fits"))
                   Fits.Write(Path.Combine(dir, "b.fits"), Fits.Card("OBJECT", "'M42'"))
                   File.WriteAllText(Path.Combine(dir, "notes.txt"), "not FITS")
                   Directory.CreateDirectory(Path.Combine(dir, "raw"))
                   f.ViewTab.SelectedTab = f.ExplorerTab
                   Open(f, dir)
                   ' The browser's first child control is cast to ListView so its rows can be
                   ' selected directly. Only rows whose text ends in .fits are selected, which
                   ' picks a.fits and b.fits.
                   Dim view = DirectCast(f.ExplorerBrowser.Controls(0), ListView)
                   For Each row As ListViewItem In view.Items
                       row.Selected = row.Text.EndsWith(".fits")
                   Next
                   Ui.Pump(300)
                   Assert.Equal("Files: 4    Selected: 2", f.MessageTextBox.Text)

                   ' ParsingName gives each selected shell item's full path, which is what a
                   ' FileDrop data object carries. The text file and the subfolder are not
                   ' selected, so only the two FITS files reach the file list.
                   Dim dragged As String() = f.ExplorerBrowser.SelectedItems.Select(Function(s) s.ParsingName).ToArray()
                   Ui.Drop(f.FileListOLV, New DataObject(DataFormats.FileDrop, dragged))
                   Assert.Equal({"a.fits", "b.fits"}, f.FileListOLV.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
               End Sub)
    End Sub
End Class
