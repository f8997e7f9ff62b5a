Imports Microsoft.Win32
Imports TORDAREX

''' <summary>Tools, versions and update checks, registration and links.</summary>
Public Class InstallationTests

    ''' <summary>
    ''' The tool list's entry at index 1 is expected to be available and to run to "Tool Complete".
    ''' The entry at index 2 is not, which disables Run and sets the status to "Not Available".
    ''' </summary>
    <Fact>
    Public Sub AnAvailableToolRunsAndAnUnavailableOneCannot()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   Assert.StartsWith("Tools for FITS files.", f.RichTextBoxToolInfo.Text)
                   f.MainTab.SelectedTab = f.ToolTab
                   f.CheckedListBoxTools.SelectedIndex = 1
                   Assert.Contains("This Tool IS AVAILABLE for use", f.RichTextBoxToolInfo.Text)
                   Assert.True(f.BtnRunTool.Enabled)
                   Ui.Click(f.BtnRunTool)
                   Assert.Equal("Tool Complete", f.ToolStatusRTB.Text)
                   f.CheckedListBoxTools.SelectedIndex = 2
                   Assert.False(f.BtnRunTool.Enabled)
                   Assert.Equal("Not Available", f.ToolStatusRTB.Text)
               End Sub)
    End Sub

    ''' <summary>Runs a test with these version values in the registry, where the installer keeps them.</summary>
    Private Shared Sub WithVersions(values As Dictionary(Of String, String), test As Action)
        ' CreateSubKey opens the key or creates it. Using closes it before the test starts, so the
        ' form reads these values from the registry itself.
        Using versions = Registry.CurrentUser.CreateSubKey("Software\Dorlenor\FITS4Win2\Versions")
            For Each value In values
                versions.SetValue(value.Key, value.Value)
            Next
        End Using
        ' The Finally removes the whole Software\Dorlenor tree even when the test throws. Values
        ' written here, including any the test itself sets, therefore never reach the next test.
        Try
            Ui.Run(test)
        Finally
            Registry.CurrentUser.DeleteSubKeyTree("Software\Dorlenor")
        End Try
    End Sub

    ''' <summary>
    ''' TORDAREX is 1.2.3 at start. The test then writes 1.2.4 to the same value and expects the
    ''' update check to show it, so the version box is read again from the registry on each check
    ''' rather than kept from start-up.
    ''' </summary>
    <Fact>
    Public Sub VersionsComeFromTheRegistryAndAreReadAgainAfterAnUpdateCheck()
        WithVersions(New Dictionary(Of String, String) From {{"TORDAREX", "1.2.3"}, {"FITS4Win2", "is Not Installed"}, {"FITSPropertyLibrary", "4.5"}},
                     Sub()
                         Dim f As Form1 = Ui.Start()
                         Assert.Equal("1.2.3", f.CPVerTB.Text)
                         Assert.Equal("4.5", f.LibVerTB.Text)
                         Assert.Equal("Keyword Library v4.5", f.KeyWorldLibTitle.Text)
                         Registry.CurrentUser.OpenSubKey("Software\Dorlenor\FITS4Win2\Versions", True).SetValue("TORDAREX", "1.2.4")
                         Ui.Click(f.F4W2ChkBut)
                         Assert.Equal("TORDAREX Update Check Complete", f.MessageTextBox.Text)
                         Assert.Equal("1.2.4", f.CPVerTB.Text)
                         Ui.Click(f.fits4win2ChkBut)
                         Assert.Equal("FITS4Win2 Update Check Complete", f.MessageTextBox.Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub RegisteringIsRefusedByTheLicenceCheck()
        ' With FITS4Win2 not installed the program offers registration; the licence check refuses the key.
        WithVersions(New Dictionary(Of String, String) From {{"FITS4Win2", "is Not Installed"}},
                     Sub()
                         Dim f As Form1 = Ui.Start()
                         f.RegNameTB.Text = "someone"
                         ' RegEntryBut clears the name box and makes it writable. Pressing
                         ' Register Now with that box empty gives the prompt for a name and key; a
                         ' made-up name and key give "Registration Failure", and the short name
                         ' never reads "Registered to".
                         Ui.Click(f.RegEntryBut)
                         Assert.Equal("", f.RegNameTB.Text)
                         Assert.False(f.RegNameTB.ReadOnly)
                         Ui.Click(f.RegNowBut)
                         Assert.StartsWith("Enter your registration Name and Key", f.MessageTextBox2.Text)
                         f.RegNameTB.Text = "A. User (00001)"
                         f.RegCodeTB.Text = "ABCD-EFGH-IJKL"
                         Ui.Click(f.RegNowBut)
                         Assert.StartsWith("Registration Failure", f.MessageTextBox2.Text)
                         Assert.DoesNotContain("Registered to", f.ShortRegName.Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ARegistrationFileIsReadAndRefused()
        ' The registration file goes under My Documents, where the form reads it at start. Its
        ' Name and Key lines end up in the two boxes while the short name stays "Registration
        ' Unknown.". The folder is deleted in Finally whether the test passes or not.
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "FITS4Win2_Registration")
        Directory.CreateDirectory(folder)
        File.WriteAllLines(Path.Combine(folder, "f4w2reg.dat"), {"Version=2", "Name=A. User (00001)", "Key=ABCD-EFGH"})
        Try
            Ui.Run(Sub()
                       Dim f As Form1 = Ui.Start()
                       Assert.Equal("Registration Unknown.", f.ShortRegName.Text)
                       Assert.Equal("A. User (00001)", f.RegNameTB.Text)
                       Assert.Equal("ABCD-EFGH", f.RegCodeTB.Text)
                   End Sub)
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub ALinkIsHandedToTheSystemAndAFailureReported()
        Ui.Run(Sub()
                   Dim f As Form1 = Ui.Start()
                   ' OnLinkClicked is protected on LinkLabel, so it is fetched by reflection with
                   ' the NonPublic and Instance flags. Invoking it with the label's first link
                   ' raises LinkClicked the way a user's click would.
                   Dim click = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   For Each link In {f.OnlineManualLk, f.SoftwareLk, f.EmailLk, f.TORDAREXManualLk, f.BuyNowLink}
                       ' Clearing the message box before each link ties each "Error" check to that
                       ' link alone and not to one tried before it.
                       f.MessageTextBox2.Text = ""
                       click.Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                       Assert.StartsWith("Error", f.MessageTextBox2.Text)
                   Next
               End Sub)
    End Sub
End Class
