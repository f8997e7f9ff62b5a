Option Compare Text
Imports System.IO
Imports Microsoft.Win32
Imports BrightIdeasSoftware
Imports Microsoft.WindowsAPICodePack.Dialogs

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Merges the checked rows of NewHeaderOLV into ModList by rebuilding it in ModListBuffer. For
    ''' each checked row it copies the old entries from readIndex up to and including that row, then
    ''' appends the row's key, value and comment as a new fromLibrary entry, unless FindEdit already
    ''' finds an identical one. Example: modCount 5, rows 1 and 3 checked: copy 0,1, insert A, copy
    ''' 2,3, insert B, copy 4, giving 7 entries. The rows of NewHeaderOLV are read as indices into
    ''' ModList, and the copy keeps order only if the checked indices rise.
    ''' </summary>
    Private Sub ForceBut_Click(sender As Object, e As EventArgs)
        ' We are going to rewrite the Modification List , starting with the first "fresh" insert, then all the rest of the list from the old 
        ' readIndex is holding where we are on the source. writeIndex is where we are writing the
        ' destination
        Dim ModListBuffer(256) As Modifications
        ' Counts the entries written to the buffer so far; at the end it becomes the new modCount.
        Dim writeIndex As UInt32 = 0
        ' Used only to choose the message shown when no row is checked.
        Dim listCount As UInt32 = CType(NewHeaderOLV.Items.Count, UInt32)
        Dim checkCount As Integer = NewHeaderOLV.CheckedIndices.Count
        Dim readIndex As UInt32 = 0

        If checkCount > 0 Then
            displayMessage("Inserting " & checkCount & " Update Plan entries. ", False, False)

            For i As Integer = 0 To checkCount - 1 Step 1
                Dim FoundAlready As Boolean = False

                ' Get the new key value
                Dim eKey As String = ModList(NewHeaderOLV.CheckedIndices(i)).keyWord
                ' Get the new Line to be inserted
                Dim eLine As String = ModList(NewHeaderOLV.CheckedIndices(i)).newData
                Dim eComment As String = ModList(NewHeaderOLV.CheckedIndices(i)).newComment
                Dim eLineString As String = eKey & eLine & eComment
                ' A result of 0 from decideToTrimValue selects the right-trimmed form for the
                ' duplicate search string; the stored newData and newComment below keep the
                ' untrimmed text.
                Dim output As Integer = decideToTrimValue(eLine, eComment)

                If output = 0 Then
                    'Has to be trimmed
                    eLineString = eKey & RTrim(eLine) & RTrim(eComment)
                End If

                'Copy the entries up to the selected update.
                Dim existingIndex As Short
                ' The copy is inclusive of the checked row, so the inserted entry lands directly
                ' after the row it came from.
                For j As Integer = readIndex To NewHeaderOLV.CheckedIndices(i) Step 1
                    If j > NewHeaderOLV.CheckedIndices(i) Then Exit For
                    ModListBuffer(writeIndex) = ModList(j)
                    writeIndex += 1
                Next

                '   Find any existing identical entry.
                existingIndex = FindEdit(eKey, eLineString, appIsCurrently, 1)
                ' A negative index means no identical entry exists, so one is appended; when a
                ' match exists nothing is added, though the rows before it were still copied.
                If existingIndex < 0 Then
                    ModListBuffer(writeIndex).keyWord = eKey
                    ModListBuffer(writeIndex).newData = eLine
                    ModListBuffer(writeIndex).newComment = eComment
                    ' A fresh entry has no old data or comment, since it replaces nothing already
                    ' in the plan.
                    ModListBuffer(writeIndex).ModType = ISCurrentlyTypes.fromLibrary
                    ModListBuffer(writeIndex).oldData = ""
                    ModListBuffer(writeIndex).oldComment = ""
                    writeIndex += 1
                End If

                ' Moving past the checked row stops the next pass, or the tail copy below, from
                ' copying it a second time.
                readIndex = CType(NewHeaderOLV.CheckedIndices(i) + 1, UInt32)

            Next

            ' Copies whatever follows the last checked row. Example: modCount 5, last checked row
            ' 3, so readIndex is 4 and entry 4 is copied.
            If readIndex < modCount Then
                For k As Long = readIndex To modCount - 1
                    ModListBuffer(writeIndex) = ModList(k)
                    writeIndex += 1
                Next
            End If

            ' writeIndex de facto another Counter for ModList
            ModList = CType(ModListBuffer.Clone, Modifications())
            ' ModList now refers to a copy of the whole buffer array; only its first modCount
            ' slots are meaningful, and writeIndex holds that count.
            modCount = writeIndex

            ' Redraws the plan view from the rebuilt ModList.
            refreshChangeView(-1)

            displayMessage("Inserted " & checkCount & " update plan entries", False, False)

        ElseIf listCount > 0 Then
            ' Some rows exist but none are checked, so nothing was changed.
            displayMessage("Check the box next to each entry you want to be inserted in all files, then try again.", False, True)
        Else
            displayMessage("Update plan has no entries. To add entries, make changes in the 'Header View and Edit' Tab", False, True)
        End If
        ' Runs on every branch, so the plan count shown follows whatever ModList holds now.
        updatePlanCountMessage()
    End Sub

    ''' <summary>
    ''' Reruns the full registration check, but not while the form is still loading.
    ''' </summary>
    Private Sub RegBut_Click(sender As Object, e As EventArgs) Handles RegBut.Click
        If loading = False Then
            Call CheckRegistration()
        End If
    End Sub

    ''' <summary>
    ''' Submits the typed name and key to EP_RegCheckAndSaveKey. On success it runs
    ''' CheckRegistration again so that every control shows the new state.
    ''' </summary>
    Private Sub RegNowBut_Click(sender As Object, e As EventArgs) Handles RegNowBut.Click
        If Loading = True Then
            Exit Sub
        End If
        ' Both boxes are made editable first, since the checks elsewhere lock them whenever a
        ' registration is shown.
        RegNameTB.ReadOnly = False
        RegCodeTB.ReadOnly = False

        Try
            ' Both boxes must be filled, and neither may contain "day" in any case. The trial
            ' status lines that the other methods write into these boxes contain "-Day Trial", so
            ' that text is never sent as a name or key.
            If (Not String.IsNullOrEmpty(RegNameTB.Text) And Not String.IsNullOrEmpty(RegCodeTB.Text)) And (InStr(RegNameTB.Text.ToLower, "day") = 0) And (InStr(RegCodeTB.Text.ToLower, "day") = 0) Then
                'Verify here.
                If Enigma_IDE64.EP_RegCheckAndSaveKey(RegNameTB.Text, RegCodeTB.Text) = True Then
                    displayMessage("Registration Succeeded: Thank you.", False)
                    CheckRegistration()
                Else
                    displayMessage("Registration Failure: Invalid Name or Key. Please verify both and try again.", True)
                End If
            Else
                displayMessage("Enter your registration Name and Key exactly as received in the FITS4Win2 delivery email.", True)
            End If
        Catch ex As Exception
            ' Any exception thrown by the protection calls is reported in the message box instead
            ' of leaving the handler.
            displayMessage("Protection check failed: " & ex.Message, False, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the default value under InprocServer32 for two COM class keys in HKEY_CLASSES_ROOT,
    ''' and for one of them under Wow6432Node as well. It runs Regsvr32 /s on each DLL path it
    ''' finds. Each launch has its own Try, so one failure shows a box and the rest still run.
    ''' Process.Start does not wait for Regsvr32 to finish.
    ''' </summary>
    Sub registerDlls()
        Dim WICreg As String = ""
        Dim F4W2reg As String = ""
        Dim F4W2reg_32 As String = ""
        Dim ProgExec As String = ""
        '32-bit systems only. NOt found in WOW6432 registry
        'HKEY_classes_ROOT\CLSID\{9EC6E444-50BC-4CC8-A5AB-F60B0AC5FAEE}\InProcServer32
        Dim regValue As String
        ' The same variable is reused for all three lookups. A key that is absent yields Nothing
        ' and its step is skipped.
        Dim regKey As Microsoft.Win32.RegistryKey

        Dim i As Integer = 0

        Try
            ' GetValue("") reads the key's default value, which holds the DLL path.
            regKey = Registry.ClassesRoot.OpenSubKey("CLSID\{F9A460D6-CA3F-43E3-B6E1-4D1A4CA49CC4}\InprocServer32")
            If regKey IsNot Nothing Then
                regValue = regKey.GetValue("").ToString()
                F4W2reg = regValue
                If Not String.IsNullOrEmpty(F4W2reg) Then
                    Try
                        ' The path is quoted so that spaces survive. Example: C:\x y\a.dll becomes
                        ' the arguments /s "C:\x y\a.dll"; /s suppresses Regsvr32's own dialog
                        ' boxes.
                        ProgExec = """" & regValue & """"
                        ProgExec = "/s " & ProgExec
                        System.Diagnostics.Process.Start("Regsvr32.exe", ProgExec)

                    Catch ex As Exception

                        MessageBox.Show(ex.Message, "Regsvr32 error! TORDAREX - Configuration error", MessageBoxButtons.OK)

                    End Try
                End If
            End If

            ' The second class is looked up only in the native view. Its path is collected first
            ' and registered after the If.
            regKey = Registry.ClassesRoot.OpenSubKey("CLSID\{9EC6E444-50BC-4CC8-A5AB-F60B0AC5FAEE}\InprocServer32")
            If regKey IsNot Nothing Then
                regValue = regKey.GetValue("").ToString()
                WICreg = regValue
            End If

            If Not String.IsNullOrEmpty(WICreg) Then
                Try
                    ProgExec = """" & WICreg & """"
                    ProgExec = "/s " & ProgExec
                    System.Diagnostics.Process.Start("Regsvr32.exe", ProgExec)
                Catch ex As Exception

                    MessageBox.Show(ex.Message, "Regsvr32 error! TORDAREX - Configuration error", MessageBoxButtons.OK)

                End Try
            End If

            'HKEY_classes_ROOT\WOW6432Node\CLSID\{F9A460D6-CA3F-43E3-B6E1-4D1A4CA49CC4}\InProcServer32
            regKey = Registry.ClassesRoot.OpenSubKey("Wow6432Node\CLSID\{F9A460D6-CA3F-43E3-B6E1-4D1A4CA49CC4}\InprocServer32")
            ' Same pattern for the 32-bit registration of the first class under Wow6432Node.
            If regKey IsNot Nothing Then
                regValue = regKey.GetValue("").ToString
                F4W2reg_32 = regValue
            End If
            If Not String.IsNullOrEmpty(F4W2reg_32) Then
                Try
                    ProgExec = """" & F4W2reg_32 & """"
                    ProgExec = "/s " & ProgExec
                    System.Diagnostics.Process.Start("Regsvr32.exe", ProgExec)
                Catch ex As Exception

                    MessageBox.Show(ex.Message, "Regsvr32 error! TORDAREX - Configuration error", MessageBoxButtons.OK)

                End Try
            End If

        Catch ex As Exception
            ' An exception outside the inner Try blocks, such as ToString on a missing default
            ' value, ends all remaining lookups. Its message is prefixed with i.
            MessageBox.Show(CType(i, String) & " " & ex.Message, "TORDAREX - Configuration error", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the saved registration or the trial state. It first resets the buttons and the version
    ''' boxes to "None". Then it tries EP_RegLoadKey, then the registration file in Documents, and
    ''' only when the file gives no valid Name and Key pair does it show trial figures from
    ''' EP_TrialDaysTotal and EP_TrialDaysLeft.
    ''' </summary>
    Private Sub OnRegistration(registered As Boolean)
        'Load any saved registration and show it.
        'Otherwise show the state of the trial period.

        Dim daysRun As Long = 0
        Dim regTimeout As Long = 0
        Dim ProtectionOK As Boolean = False
        RegNameTB.ReadOnly = False
        RegCodeTB.ReadOnly = False
        Dim regName As String = ""
        Dim regKey As String = ""
        BuyNowLink.Visible = True
        RegBut.Enabled = True
        WICVerTB.Text = "None"
        FITS4WinVerTB.Text = "None"
        PropVerTB.Text = "None"
        LibVerTB.Text = "None"
        fits4win2ChkBut.Visible = False

        Try
            'Try to load any current registration details, Incase FITS4Win2 is loaded, these will be the same.
            'If TORDAREX is loaded without FITS4Win2 present, this is the logical place that registration will occur.
            Enigma_IDE64.EP_RegLoadKey(regName, regKey)
            'If the name contains (00000 ), cut the (00000 ) off the name. 
            ShortRegName.Text = "Registered to: " & LTrim(RTrim(regName.Substring(0, InStr(regName, "(", CompareMethod.Text) - 1)))
            ' Reaching here means the load call returned and the name held a "(". The label keeps
            ' the trimmed text before the first "(", so "A User (00012)" shows "Registered to: A
            ' User". A name with no "(" makes InStr return 0, the Substring length -1 throws, and
            ' the Catch below runs.
            RegNameTB.Text = regName
            RegCodeTB.Text = regKey
            RegBut.Enabled = False
            RegNowBut.Enabled = False
            RegEntryBut.Enabled = False
        Catch ex As Exception
            displayMessage("Reg load Fail: " & ex.Message, False, True)

            Try
                ' After a failed load this only reports whether the protection layer is active;
                ' the flow continues to the file check either way.
                If Enigma_IDE64.EP_CheckupIsProtected() = True Then
                    displayMessage("Protection exists ", False, True)
                    ProtectionOK = True
                End If
            Catch ex2 As Exception
                displayMessage("Protection check failed: " & ex2.Message, False, True)
            End Try
        End Try
        ' Now check if a registration file is present. It holds a version line, followed by a "Name=" line
        ' and a "Key=" line of the registration. These are loaded into the text boxes.

        Dim UserProfile As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' The file check and CheckRegistration both use this same path in the Documents folder.
        Dim regFilePath As String = UserProfile & "\FITS4Win2_Registration" & "\f4w2reg.dat"
        Dim regKeyString As String
        Dim regNameString As String
        Dim regVersString As String
        Dim firstLine As Boolean = False
        If System.IO.File.Exists(regFilePath) Then
            ' Get the components of the file.
            Dim sReader As System.IO.StreamReader = System.IO.File.OpenText(regFilePath)
            ' Expects three lines in order: a version line, then "Name=…", then "Key=…".
            regVersString = sReader.ReadLine
            regNameString = sReader.ReadLine
            regKeyString = sReader.ReadLine
            'Fill in the textBoxes with the current information . Strip off the "Name= " and " Key=" bytes.
            If regKeyString.Substring(0, 4) = "Key=" And regNameString.Substring(0, 5) = "Name=" Then
                ' Option Compare Text makes the prefix tests ignore case, so "key=" also matches.
                ' The prefix is cut off, so "Key=ABC" leaves "ABC" in the box.
                RegCodeTB.Text = regKeyString.Substring(4, Len(regKeyString) - 4)
                RegNameTB.Text = regNameString.Substring(5, Len(regNameString) - 5)
                ShortRegName.Text = "Registered to: " & LTrim(RTrim(RegNameTB.Text.Substring(0, InStr(RegNameTB.Text, "(", CompareMethod.Text) - 1)))
                ' Marks a valid file. This skips the trial branch and locks both boxes in the Else
                ' below.
                firstLine = True
                BuyNowLink.Visible = False
                RegBut.Enabled = False
                RegNowBut.Enabled = False
                RegEntryBut.Enabled = False

                RegNameTB.ReadOnly = True
                RegCodeTB.ReadOnly = True
                fits4win2ChkBut.Visible = True

            End If
        End If
        ' No valid file was read, so the trial counters decide what is shown.
        If Not firstLine Then
            'Get the time the trial period ran.
            daysRun = Enigma_IDE64.EP_TrialDaysTotal()
            regTimeout = Enigma_IDE64.EP_TrialDaysLeft()
            ' An active trial is shown only when the caller passes registered as True. Example: a
            ' total of 30 and 12 left shows "30-Day Trial. 12 days remaining."
            If daysRun > 0 And regTimeout > 0 And registered Then
                RegNameTB.Text = "FITS4Win2 " & daysRun.ToString & "-Day Trial. " & Enigma_IDE64.EP_TrialDaysLeft().ToString & " days remaining."
                RegCodeTB.Text = ""
                ShortRegName.Text = "FITS4Win2 " & daysRun.ToString & "-Day Trial with " & Enigma_IDE64.EP_TrialDaysLeft().ToString & " days remaining."
                BuyNowLink.Visible = True
                RegBut.Enabled = False
            ElseIf daysRun > 0 And regTimeout <= 0 Then ' Trial expired.
                RegNameTB.Text = daysRun.ToString & "-Day Trial. "
                RegCodeTB.Text = "Expired"
                ShortRegName.Text = "FITS4Win2 Trial has expired. "
                WICVerTB.Text &= " (Inactive Expired Trial)"
                FITS4WinVerTB.Text &= " (Inactive Expired Trial)"
                PropVerTB.Text &= " (Inactive Expired Trial)"
                LibVerTB.Text &= " (Inactive Expired Trial)"
                BuyNowLink.Visible = True
            Else 'Some other Test mode ...
                RegNameTB.Text = "None"
                RegCodeTB.Text = "None"
                ShortRegName.Text = "TORDAREX. Registration not required. "
                WICVerTB.Text = "None"
                FITS4WinVerTB.Text = "None"
                PropVerTB.Text = "None"
                LibVerTB.Text = "None"
                BuyNowLink.Visible = True

            End If
        Else
            ' File case: the purchase link is hidden and the boxes stay read-only.
            BuyNowLink.Visible = False
            RegNameTB.ReadOnly = True
            RegCodeTB.ReadOnly = True
            fits4win2ChkBut.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Works in three stages and stops at the first that succeeds. First, a valid file is checked
    ''' with EP_RegCheckKey. Next, EP_RegLoadKey is tried. Last, the installed-version text box
    ''' decides between a trial display and messages about a missing install. The literal texts
    ''' "None" and "is Not Installed" in that box steer which branch runs.
    ''' </summary>
    Private Sub CheckRegistration()
        ' Check the registration file in the Documents folder, then the saved registration,
        ' then the state of the trial period.
        Dim UserProfile As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Dim regFilePath As String = UserProfile & "\FITS4Win2_Registration" & "\f4w2reg.dat"
        Dim regKeyString As String
        Dim regNameString As String
        Dim regVersString As String
        Dim registrationOK As Boolean = False
        Dim FITS4WinReg As Boolean = False
        Dim regString As String = ""
        Dim regKeyData As String = ""

        If System.IO.File.Exists(regFilePath) Then
            ' Get the components of the file.
            Dim sReader As System.IO.StreamReader = System.IO.File.OpenText(regFilePath)
            regVersString = sReader.ReadLine
            regNameString = sReader.ReadLine
            regKeyString = sReader.ReadLine
            'Fill in the textBoxes with the current information . Strip off the "Name= " and " Key=" bytes.
            If regKeyString.Substring(0, 4) = "Key=" And regNameString.Substring(0, 5) = "Name=" Then
                ' Same prefix stripping as in OnRegistration. The values are also kept in
                ' regString and regKeyData for the EP_RegLoadKey stage below.
                RegCodeTB.Text = regKeyString.Substring(4, Len(regKeyString) - 4)
                RegNameTB.Text = regNameString.Substring(5, Len(regNameString) - 5)
                regString = RegNameTB.Text
                regKeyData = RegCodeTB.Text

                Try
                    ' Both strings pass through EP_ProtectedStringByKeyAsAnsiString before
                    ' EP_RegCheckKey compares them.
                    If (Enigma_IDE64.EP_RegCheckKey(Enigma_IDE64.EP_ProtectedStringByKeyAsAnsiString(regString), (Enigma_IDE64.EP_ProtectedStringByKeyAsAnsiString(regKeyData)))) = True Then
                        ShortRegName.Text = "Registered to: " & LTrim(RTrim(RegNameTB.Text.Substring(0, InStr(RegNameTB.Text, "(", CompareMethod.Text) - 1)))
                        registrationOK = True

                        BuyNowLink.Visible = False
                        RegNowBut.Enabled = False
                        RegBut.Enabled = False
                        RegEntryBut.Enabled = False

                        RegNameTB.ReadOnly = True
                        RegCodeTB.ReadOnly = True
                        fits4win2ChkBut.Visible = True
                    Else
                        ' A file that is present but fails validation re-enables every
                        ' registration control, and the EP_RegLoadKey stage still runs below.
                        ShortRegName.Text = "Registration Unknown."
                        registrationOK = False
                        displayMessage("Registration found but failed validation. Please report to support@vendor.example", True)
                        BuyNowLink.Visible = True
                        RegNowBut.Enabled = True
                        RegBut.Enabled = True
                        RegEntryBut.Enabled = True
                        fits4win2ChkBut.Visible = False
                    End If
                Catch ex As Exception
                    ' If the validation call itself throws, the file's contents are still accepted
                    ' as a registration.
                    ShortRegName.Text = "Registered to: " & LTrim(RTrim(RegNameTB.Text.Substring(0, InStr(RegNameTB.Text, "(", CompareMethod.Text) - 1)))
                    shortInstallName.Text = FITS4WinVerTB.Text

                    registrationOK = True
                    fits4win2ChkBut.Visible = True
                    displayMessage("TORDAREX is fully functional.", True)
                End Try
            End If
        End If
        'Try to load any current registration details, regardless of what RegNameTB.Text or RegCodeTB.Text contain. 
        'If TORDAREX is loaded without FITS4Win2 present, this is where registration will occur.
        If Not registrationOK Then
            Dim PropertiesInstalled As Boolean = False
            Dim WICInstalled As Boolean = False
            Dim SMINI_command As Boolean = False
            Dim ProtectionOK As Boolean = False
            RegNameTB.ReadOnly = False
            RegCodeTB.ReadOnly = False
            ' All registration buttons start disabled here. Only the trial and not-installed
            ' branches below enable them again. When the load fails and the version box reads
            ' "None", they stay disabled.
            BuyNowLink.Visible = False
            RegBut.Enabled = False
            RegNowBut.Enabled = False
            RegEntryBut.Enabled = False

            Try
                ' The boxes and the label are filled from regString and regKeyData as they stand
                ' after the call. The label keeps the text before the first "(", as elsewhere.
                If Enigma_IDE64.EP_RegLoadKey(regString, regKeyData) = True Then
                    ShortRegName.Text = "Registered to: " & LTrim(RTrim(regString.Substring(0, InStr(regString, "(", CompareMethod.Text) - 1)))
                    shortInstallName.Text = FITS4WinVerTB.Text
                    RegNameTB.Text = regString
                    RegCodeTB.Text = regKeyData
                    RegNameTB.ReadOnly = True
                    RegCodeTB.ReadOnly = True
                    registrationOK = True
                    fits4win2ChkBut.Visible = True
                    displayMessage("FITS4Win2 Registration found (1) for " & RegNameTB.Text, False)
                End If
                SMINI_command = True
            Catch ex As Exception
                ' A failed load falls back to a protection check, only to choose which failure
                ' message is shown.
                Try
                    If Enigma_IDE64.EP_CheckupIsProtected() = True Then
                        displayMessage("Protection OK but Registration check failed: ", True)
                        ProtectionOK = True
                    Else
                        displayMessage("Protection Failure detected and Registration check failed: ", True)
                    End If
                    PropertiesInstalled = True

                Catch ex2 As Exception
                    displayMessage("Protection and Registration checks have both failed: ", True)
                    fits4win2ChkBut.Visible = False
                End Try
            End Try
        End If
        ' Trial handling applies only when nothing validated and the version box shows an
        ' installed version, neither "None" nor "is Not Installed".
        If Not registrationOK And FITS4WinVerTB.Text <> "None" And FITS4WinVerTB.Text <> "is Not Installed" Then
            Dim dl As Long = Enigma_IDE64.EP_TrialDaysTotal()
            Dim dr As Long = Enigma_IDE64.EP_TrialDaysLeft()
            ' Example: a total of 30 and 5 left gives "5 days remaining of 30-day Trial." When the
            ' total is zero or less, neither branch runs and the controls stay as set above.
            If dl > 0 And dr > 0 Then
                RegNameTB.Text = "FITS4Win2 " & dl.ToString & "-Day Trial (Active). "
                RegCodeTB.Text = Enigma_IDE64.EP_TrialDaysLeft().ToString & " days remaining."
                ShortRegName.Text = Enigma_IDE64.EP_TrialDaysLeft().ToString & " days remaining of " & dl.ToString & "-day Trial."
                BuyNowLink.Visible = True
                RegNowBut.Enabled = True
                RegBut.Enabled = True
                RegEntryBut.Enabled = True
                F4W2ChkBut.Visible = False
                displayMessage("FITS4Win2 Trial running: " & Enigma_IDE64.EP_TrialDaysLeft().ToString & " days remaining.", True)
            ElseIf dl > 0 And dr <= 0 Then

                RegNameTB.Text = dl.ToString & "-Day Trial. (Expired) "
                RegCodeTB.Text = "FITS4Win2 Disabled"
                ShortRegName.Text = "FITS4Win2 Trial expired. "
                ' Each version box gets a disabled tag, leaving its version text in front.
                WICVerTB.Text &= " (Disabled: Trial expired)."
                FITS4WinVerTB.Text &= " (Disabled: Trial expired)."
                PropVerTB.Text &= " (Disabled: Trial expired)."
                LibVerTB.Text &= " (Disabled: Trial expired)."
                BuyNowLink.Visible = True
                RegNowBut.Enabled = True
                RegBut.Enabled = True
                RegEntryBut.Enabled = True
                F4W2ChkBut.Visible = False
                fits4win2ChkBut.Visible = False
                displayMessage("FITS4Win2 disabled due to Trial expiry. Enter Registration to enable. TORDAREX unaffected. ", True)
            End If

        ElseIf Not registrationOK And FITS4WinVerTB.Text = "is Not Installed" Then
            ' Not installed and not registered: the entry controls are enabled so a key can still
            ' be entered.
            BuyNowLink.Visible = True
            RegNowBut.Enabled = True
            RegBut.Enabled = True
            RegEntryBut.Enabled = True
            fits4win2ChkBut.Visible = True
            F4W2ChkBut.Visible = True
            displayMessage("TORDAREX fully functional. FITS4Win2 not installed. FITS4Win2 registration not found.", True)
        ElseIf registrationOK And FITS4WinVerTB.Text = "is Not Installed" Then
            ' Registered but not installed: the registration is shown locked.
            BuyNowLink.Visible = False
            RegNowBut.Enabled = False
            RegBut.Enabled = False
            RegEntryBut.Enabled = False
            RegNameTB.ReadOnly = True
            RegCodeTB.ReadOnly = True
            fits4win2ChkBut.Visible = True
            displayMessage("FITS4Win2 Registration exists but FITS4Win2 is not installed. ", True)


        End If
        ' Copies the final version text, including any tag appended above, to the short label on
        ' every path.
        shortInstallName.Text = FITS4WinVerTB.Text

    End Sub

    ''' <summary>
    ''' Rerunning the check rewrites both boxes from the file, the saved key or the trial state,
    ''' which discards anything typed.
    ''' </summary>
    Private Sub CancelRegBut_Click(sender As Object, e As EventArgs)
        CheckRegistration()
    End Sub

    ''' <summary>
    ''' A later launch of the program hands its command line to this running instance, and its first
    ''' argument is opened if it names an existing file.
    ''' </summary>
    Private Sub Form1_StartupNextInstance(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        Dim FilePath As String = e.CommandLine(0)
        Dim ssFile As String = e.CommandLine(0)
        If IO.File.Exists(FilePath) Then
            LoadOneFile(FilePath)
        End If
    End Sub

    ''' <summary>
    ''' Only Explorer-style file drops are accepted; any other data leaves the drop refused.
    ''' </summary>
    Private Sub FileListOLV_CanDrop(sender As Object, e As OlvDropEventArgs) Handles FileListOLV.CanDrop
        If e.DragEventArgs.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    ''' <summary>
    ''' Loads every dropped file whose extension is listed in SupportedExtensions and that findFile
    ''' does not already hold. If several files are dropped with append unchecked, append is checked
    ''' for the drop and restored at the end, so each file adds to the list instead of replacing it.
    ''' Example: a.fits, b.fits and c.txt load a and b with False, reject c, then reload b, and
    ''' report "Finished loading 2 files. 1 non FITS files ignored".
    ''' </summary>
    Private Sub FileListOLV_Dropped(sender As Object, e As OlvDropEventArgs) Handles FileListOLV.Dropped
        Dim fileList As String() = CType(e.DragEventArgs.Data.GetData(DataFormats.FileDrop), String())
        Dim chkState As CheckState = AppendFilesChk.CheckState

        If fileList.Count > 1 And chkState = CheckState.Unchecked Then
            AppendFilesChk.CheckState = CheckState.Checked

        End If
        displayMessage("Loading Files. Please wait...", False, False)
        Dim CountTotal As Integer = 0
        Dim CountNotLoaded As Integer = 0
        Dim lastLoaded As Integer = -1
        For Each filePath As String In fileList
            ' GetExtension includes the dot, and lowercasing it lets "x.FITS" match ".fits"
            ' through Array.IndexOf's exact comparison.
            Dim ext As String = IO.Path.GetExtension(filePath).ToLower()
            If (Array.IndexOf(SupportedExtensions, ext) <> -1) Then
                ' Supported file format and extension, process it.
                If findFile(filePath) < 0 Then
                    ' Every file except the final one in the drop is loaded with False as the
                    ' second argument; only the final one uses LoadOneFile's default.
                    If CountTotal < fileList.Count - 1 Then
                        LoadOneFile(filePath, False)
                    Else
                        LoadOneFile(filePath) 'This should detect that the Append Button is checked, and do as required.
                    End If
                    ' Holds the position in fileList, not a count. Files skipped as already loaded
                    ' are still counted as loaded in the summary.
                    lastLoaded = CountTotal

                    displayMessage("Loaded: " & filePath, False, False)
                End If
            Else
                displayMessage("Not Loaded (non-FITS): '" & filePath, False, False)
                CountNotLoaded += 1
            End If
            CountTotal += 1          'Update current index
        Next
        ' Shows the last file the drop loaded when it was not the last one dropped.
        If lastLoaded >= 0 And lastLoaded < fileList.Count - 1 Then LoadOneFile(fileList(lastLoaded))
        ' A single-file drop keeps the last message and prefixes it with "Finished: ".
        If CountTotal > 1 Then
            If CountNotLoaded > 0 Then
                MessageTextBox.Text() = "Finished loading " & (CountTotal - CountNotLoaded) & " files. " & CountNotLoaded & " non FITS files ignored"
            Else
                MessageTextBox.Text = "Finished loading " & CountTotal & " files. "
            End If
        Else
            MessageTextBox.Text = "Finished: " & MessageTextBox.Text
        End If
        ' Puts back the append state the user had before the drop.
        If chkState <> AppendFilesChk.CheckState Then
            AppendFilesChk.CheckState = chkState
        End If
    End Sub

    ''' <summary>
    ''' Both handlers keep the plan count message in step with check and item changes.
    ''' </summary>
    Private Sub NewHeaderOLV_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles NewHeaderOLV.ItemChecked

        updatePlanCountMessage()
    End Sub

    Private Sub NewHeaderOLV_ItemsChanged(sender As Object, e As ItemsChangedEventArgs) Handles NewHeaderOLV.ItemsChanged
        updatePlanCountMessage()
    End Sub

    ''' <summary>
    ''' Needs an entry in the Editor that is not locked. triggeredby and appIsCurrently are set
    ''' first because SetDelete acts only when triggeredby is setDelete. triggeredby is handed back
    ''' to Myself afterwards.
    ''' </summary>
    Private Sub DelBut_Click(sender As Object, e As EventArgs) Handles PlanDelBut.Click
        If (EditEntryList Is Nothing) OrElse (EditEntryList.Count() < 1) Then
            displayMessage("Nothing in Editor. Updates are based on the Editor data. Options: i) Click header, ii) Select from Keyword Library or Property List", True)
            Exit Sub
        Else
            If Not EditEntryList(0).GeteStatus = editedValueStatus.isLocked Then
                triggeredby = ProcID.setDelete
                appIsCurrently = ISCurrentlyTypes.isDeletingSpecificRecord
                Call SetDelete()
            Else
                displayMessage("Cannot Delete Locked Keyword", False, True)
            End If
        End If
        If (triggeredby = ProcID.setDelete) Then
            triggeredby = ProcID.Myself
        End If
    End Sub

    ''' <summary>
    ''' Adds a delete entry to the Update Plan for the header card selected in HeaderValsOLV1. It
    ''' searches for an existing match with FindEdit, and a keyword known to the library must have
    ''' IsRemovable set. Under On Error Resume Next a failing statement is skipped and the next one
    ''' runs, so a bad index does not stop the method. It always ends by resetting triggeredby and
    ''' setting appIsCurrently to isNothing.
    ''' </summary>
    Private Sub SetDelete()
        'A fully expanded record (Keyword, Value, Comment chosen in header) is set for delete in the Update Plan.

        On Error Resume Next
        Dim getOut As Boolean = False
        Dim newEntryDone As Boolean = False
        Dim outFill As Integer = -1
        Dim fromHeader As Integer = -1
        If (triggeredby = ProcID.setDelete) Then
            ' Commits any open cell edit, so the EditEntryList(0) fields read below hold what was
            ' typed.
            Call ValidateEdit(0)
            Dim eStatus As editedValueStatus = EditEntryList(0).GeteStatus
            Dim ekey As String = EditEntryList(0).eKeyword
            Dim eValue As String = EditEntryList(0).eValue
            Dim eComment As String = EditEntryList(0).eComment
            Dim edataType As FITSdataType = EditEntryList(0).edataType
            Dim libIndex As Integer
            prepareRemoveMod = -1
            ' The search string takes the value from the selected header card rather than from the
            ' Editor, so it matches the record as it is in the file.
            Dim eString As String = LTrim(RTrim(ekey & singleFileHeader(HeaderValsOLV1.SelectedIndex).CardValue & eComment))

            '   See if there is an earlier update line matching this
            Dim existingIndex As Short = -1
            existingIndex = FindEdit(ekey, eString, ISCurrentlyTypes.isDeletingSpecificRecord, 0)

            ' A negative result means the keyword is not in the library; that deletion is still
            ' allowed, with a message saying so.
            libIndex = findKeywordInLibrary(ekey)

            If existingIndex < 0 Then
                If Not (libIndex < 0) Then 'Found a record in the header. Can it be deleted?
                    If fdt(libIndex).IsRemovable Then
                        ' The entry is built from the header card's own name, value, assignment
                        ' and comment, with "Deleted" as its new data.
                        Call addMod(singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName, singleFileHeader(HeaderValsOLV1.SelectedIndex).CardValue, singleFileHeader(HeaderValsOLV1.SelectedIndex).CardAssignment, singleFileHeader(HeaderValsOLV1.SelectedIndex).CardComment, Nothing, "Deleted", ISCurrentlyTypes.isDeletingSpecificRecord, Nothing, EditEntryList(0).edataType, HeaderValsOLV1.SelectedIndex)  'FromHeader data value added not FromNewPlan value

                        MessageTextBox.Text = EditEntryList(0).eKeyword & " Set for matching record delete in Update Plan"
                        newEntryDone = True

                    Else
                        MessageTextBox.Text = EditEntryList(0).eKeyword & " cannot be deleted according to Library. "
                    End If
                Else    'clicked on an unknown Keyword (Not in library data)
                    'Allow deletion with warning only.
                    Call addMod(singleFileHeader(HeaderValsOLV1.SelectedIndex).CardName, singleFileHeader(HeaderValsOLV1.SelectedIndex).CardValue, singleFileHeader(HeaderValsOLV1.SelectedIndex).CardAssignment, singleFileHeader(HeaderValsOLV1.SelectedIndex).CardComment, Nothing, "Deleted", ISCurrentlyTypes.isDeletingSpecificRecord, Nothing, EditEntryList(0).edataType, HeaderValsOLV1.SelectedIndex)  'FromHeader data value added not FromNewPlan value

                    MessageTextBox.Text = EditEntryList(0).eKeyword & " Set Unknown Keyword for matching record delete in Update Plan"
                    newEntryDone = True
                End If
            Else
                If existingIndex < 0 Then
                    MessageTextBox.Text = "Only exact record matches from a file may be deleted"
                Else
                    MessageTextBox.Text = " Matching deletion already exists in Update Plan. Not added."
                End If

            End If

        End If      'Currently has to collect the data
        If (triggeredby = ProcID.setDelete) Then
            triggeredby = ProcID.Myself
        End If
        ' Cleared on every path, so later handlers do not see a delete in progress.
        appIsCurrently = ISCurrentlyTypes.isNothing
    End Sub

    ''' <summary>
    ''' Ends an edit still open in the Editor, so that EditEntryList(entry) holds what was typed.
    ''' </summary>
    Private Sub ValidateEdit(entry As Integer)
        ' Does nothing when no cell editor is open.
        If EditValOLV.IsCellEditing Then EditValOLV.FinishCellEdit()
    End Sub

    ''' <summary>
    ''' Refuses an empty Editor silently, and a locked keyword with a message. Otherwise it sets
    ''' IsDeletingAllKeyword before DelAll runs.
    ''' </summary>
    Private Sub DelAllBut_Click(sender As Object, e As EventArgs)
        ' This function will go through the list of files loaded and make sure that there is no header entry in the list having the same keyword
        'as the one used as the only approved standard format for the FITS standard for lengths, units for example. However it will not remove units. 
        'No test that they have the correct data types is done, that is left to the user who will be warned, but not stopped, if such a mismatch
        'occurs. No conversions should be applied.
        If (EditEntryList Is Nothing) OrElse (EditEntryList.Count() = 0) Then Exit Sub
        If EditEntryList(0).GeteStatus <> editedValueStatus.isLocked Then
            appIsCurrently = ISCurrentlyTypes.IsDeletingAllKeyword
            DelAll()
        Else
            displayMessage("Cannot Delete Locked Keyword", False, True)

        End If
    End Sub


End Class
