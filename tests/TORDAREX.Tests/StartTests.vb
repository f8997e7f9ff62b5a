Imports System.Drawing
Imports TORDAREX

Public Class StartTests

    <Fact>
    Public Sub StartOpensTheWholeWindowAndRestoresItsSettings()
        Ui.Run(Sub()
                   ' Ui.Start resets the saved settings by default, so the checks below see the
                   ' program's defaults.
                   Dim f As Form1 = Ui.Start()
                   Assert.Equal("TORDAREX - FITS4Win2 Header Data Utility", f.Text)
                   ' The counts in the tab titles are zero because no files have been loaded yet.
                   Assert.Equal({"Header Entries (0)", "Update Plan (0)", "Process Files (0)", "File Explorer"},
                                f.ViewTab.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
                   Assert.Equal({"FITS Header Tool", "FITS4Win2", "Tools"}, f.MainTab.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
                   Assert.Equal(3, f.HeaderValsOLV1.Columns.Count)
                   Assert.NotNull(f.Icon)
                   Assert.Equal(New Size(894, 500), f.MinimumSize)
                   Assert.Equal(37, f.NewLibKeywordCombo.Items.Count)
                   Assert.Equal("Exposure Time", f.NewKeywordPropertyCombo.Items(2))
                   Assert.Equal({"Summary", "FITS Header Check", "FITS Thumbnail Builder"}, f.CheckedListBoxTools.Items.Cast(Of String)().ToArray())
                   Assert.Equal("Input", f.TBFolderOut.Text)
                   Assert.True(f.InputPathCB.Checked)
                   ' Exactly one of the two edit modes starts checked.
                   Assert.True(f.EditSaveCB.Checked Xor f.EditPlanCB.Checked)
                   ' Ui.Start closed any leftover window, so a second form here would mean startup
                   ' opened a dialog.
                   Assert.Single(Application.OpenForms.Cast(Of Form)())
                   Assert.DoesNotContain("Error", f.MessageTextBox.Text)

                   f.PinCB.Checked = True
                   Assert.True(f.TopMost)
                   ' The values set from here to Close are the ones the reopened window must show.
                   f.AppendFilesChk.Checked = True
                   f.OverWriteCB.Checked = True
                   f.EditPlanCB.Checked = True
                   ' Checking the plan mode clears the save mode, keeping the two mutually
                   ' exclusive.
                   Assert.False(f.EditSaveCB.Checked)
                   f.Size = New Size(1000, 620)
                   f.Location = New Point(300, 150)
                   f.Close()

                   ' Passing resetSettings:=False keeps what the closed window saved, unlike the
                   ' call above.
                   Dim g As Form1 = Ui.Start(resetSettings:=False)
                   ' Closing disposed the default instance, so Start hands back a freshly built
                   ' Form1.
                   Assert.NotSame(f, g)
                   Assert.True(g.PinCB.Checked)
                   ' TopMost follows the restored pin box, as it did on the first window.
                   Assert.True(g.TopMost)
                   Assert.True(g.AppendFilesChk.Checked)
                   Assert.True(g.OverWriteCB.Checked)
                   Assert.True(g.EditPlanCB.Checked)
                   Assert.False(g.EditSaveCB.Checked)
                   Assert.Equal(New Size(1000, 620), g.Size)
                   Assert.Equal(New Point(300, 150), g.Location)
               End Sub)
    End Sub
End Class
