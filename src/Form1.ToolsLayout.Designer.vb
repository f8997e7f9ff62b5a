Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SoftwareLk.Margin = New System.Windows.Forms.Padding(0)
        Me.SoftwareLk.Name = "SoftwareLk"
        Me.SoftwareLk.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.SoftwareLk.Size = New System.Drawing.Size(434, 59)
        Me.SoftwareLk.TabIndex = 3
        Me.SoftwareLk.TabStop = True
        Me.SoftwareLk.Tag = "http://dorlenor.example/software.html"
        Me.SoftwareLk.Text = "The DorleNor software page"
        Me.SoftwareLk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SoftwareLk.VisitedLinkColor = System.Drawing.Color.Silver
        '
        'EmailLk
        '
        Me.EmailLk.ActiveLinkColor = System.Drawing.Color.MidnightBlue
        Me.EmailLk.AutoSize = True
        Me.EmailLk.BackColor = System.Drawing.Color.Gainsboro
        Me.EmailLk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailLk.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailLk.ForeColor = System.Drawing.Color.Black
        Me.EmailLk.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.EmailLk.LinkColor = System.Drawing.Color.Black
        Me.EmailLk.Location = New System.Drawing.Point(1, 199)
        Me.EmailLk.Margin = New System.Windows.Forms.Padding(0)
        Me.EmailLk.Name = "EmailLk"
        Me.EmailLk.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.EmailLk.Size = New System.Drawing.Size(434, 51)
        Me.EmailLk.TabIndex = 13
        Me.EmailLk.TabStop = True
        Me.EmailLk.Tag = """mailto:support@dorlenor.example?subject=TORDAREX Query"""
        Me.EmailLk.Text = "Email me"
        Me.EmailLk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.EmailLk.VisitedLinkColor = System.Drawing.Color.Silver
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.BackColor = System.Drawing.Color.DimGray
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.White
        Me.TextBox3.Location = New System.Drawing.Point(1, 1)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(434, 24)
        Me.TextBox3.TabIndex = 11
        Me.TextBox3.TabStop = False
        Me.TextBox3.Text = "dorlenor.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ReadOnceTab
        '
        Me.ReadOnceTab.BackColor = System.Drawing.Color.LightGray
        Me.ReadOnceTab.Controls.Add(Me.RichTextBox1)
        Me.ReadOnceTab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnceTab.Location = New System.Drawing.Point(4, 23)
        Me.ReadOnceTab.Name = "ReadOnceTab"
        Me.ReadOnceTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ReadOnceTab.Size = New System.Drawing.Size(436, 251)
        Me.ReadOnceTab.TabIndex = 3
        Me.ReadOnceTab.Text = "Notes"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox1.Location = New System.Drawing.Point(5, 3)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(7, 3, 3, 3)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(429, 245)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'ToolTab
        '
        Me.ToolTab.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolTab.Controls.Add(Me.ToolStatusRTB)
        Me.ToolTab.Controls.Add(Me.RichTextBoxToolInfo)
        Me.ToolTab.Controls.Add(Me.CheckedListBoxTools)
        Me.ToolTab.Controls.Add(Me.RichTextBoxTools)
        Me.ToolTab.Controls.Add(Me.BtnRunTool)
        Me.ToolTab.Location = New System.Drawing.Point(4, 24)
        Me.ToolTab.Name = "ToolTab"
        Me.ToolTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ToolTab.Size = New System.Drawing.Size(878, 442)
        Me.ToolTab.TabIndex = 2
        Me.ToolTab.Text = "Tools"
        '
        'ToolStatusRTB
        '
        Me.ToolStatusRTB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStatusRTB.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ToolStatusRTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ToolStatusRTB.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStatusRTB.ForeColor = System.Drawing.Color.White
        Me.ToolStatusRTB.Location = New System.Drawing.Point(429, 358)
        Me.ToolStatusRTB.Margin = New System.Windows.Forms.Padding(7, 3, 3, 3)
        Me.ToolStatusRTB.Multiline = False
        Me.ToolStatusRTB.Name = "ToolStatusRTB"
        Me.ToolStatusRTB.ReadOnly = True
        Me.ToolStatusRTB.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.ToolStatusRTB.Size = New System.Drawing.Size(441, 23)
        Me.ToolStatusRTB.TabIndex = 7
        Me.ToolStatusRTB.Text = ""
        Me.ToolStatusRTB.WordWrap = False
        '
        'RichTextBoxToolInfo
        '
        Me.RichTextBoxToolInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxToolInfo.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RichTextBoxToolInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxToolInfo.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxToolInfo.ForeColor = System.Drawing.Color.White
        Me.RichTextBoxToolInfo.Location = New System.Drawing.Point(430, 58)
        Me.RichTextBoxToolInfo.Margin = New System.Windows.Forms.Padding(7, 3, 3, 3)
        Me.RichTextBoxToolInfo.Name = "RichTextBoxToolInfo"
        Me.RichTextBoxToolInfo.ReadOnly = True
        Me.RichTextBoxToolInfo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBoxToolInfo.Size = New System.Drawing.Size(441, 297)
        Me.RichTextBoxToolInfo.TabIndex = 6
        Me.RichTextBoxToolInfo.Text = resources.GetString("RichTextBoxToolInfo.Text")
        '
        'CheckedListBoxTools
        '
        Me.CheckedListBoxTools.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckedListBoxTools.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckedListBoxTools.FormattingEnabled = True
        Me.CheckedListBoxTools.Items.AddRange(New Object() {"Maxim DL - Broken Thumbnail and Preview removal.", "TORDAREX Startup for high resolution monitors", "Network Folder Thumbnails", "Always Icons Never Thumbnails - OFF", "Windows Property Configuration"})
        Me.CheckedListBoxTools.Location = New System.Drawing.Point(6, 58)
        Me.CheckedListBoxTools.Name = "CheckedListBoxTools"
        Me.CheckedListBoxTools.Size = New System.Drawing.Size(418, 384)
        Me.CheckedListBoxTools.TabIndex = 5
        Me.CheckedListBoxTools.UseCompatibleTextRendering = True
        '
        'RichTextBoxTools
        '
        Me.RichTextBoxTools.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.RichTextBoxTools.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxTools.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxTools.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.RichTextBoxTools.Location = New System.Drawing.Point(1, 6)
        Me.RichTextBoxTools.Margin = New System.Windows.Forms.Padding(7, 3, 3, 3)
        Me.RichTextBoxTools.Name = "RichTextBoxTools"
        Me.RichTextBoxTools.ReadOnly = True
        Me.RichTextBoxTools.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBoxTools.Size = New System.Drawing.Size(874, 46)
        Me.RichTextBoxTools.TabIndex = 3
        Me.RichTextBoxTools.Text = "FITS4Win2 can require a little Windows tweaking for best performance." & Global.Microsoft.VisualBasic.ChrW(10) & " This list w" &
    "ill be added-to as required"
        Me.RichTextBoxTools.WordWrap = False
        '
        'BtnRunTool
        '
        Me.BtnRunTool.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnRunTool.BackColor = System.Drawing.SystemColors.Control
        Me.BtnRunTool.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.BtnRunTool.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.BtnRunTool.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BtnRunTool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRunTool.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRunTool.ForeColor = System.Drawing.Color.Black
        Me.BtnRunTool.Location = New System.Drawing.Point(569, 384)
        Me.BtnRunTool.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnRunTool.Name = "BtnRunTool"
        Me.BtnRunTool.Size = New System.Drawing.Size(163, 57)
        Me.BtnRunTool.TabIndex = 4
        Me.BtnRunTool.Text = "Run Selected"
        Me.BtnRunTool.UseVisualStyleBackColor = False
        '
        'progressTimer
        '
        Me.progressTimer.Interval = 3
        '
        'ResponseTimer
        '
        Me.ResponseTimer.Interval = 10
        '
        'LoadTimer
        '
        Me.LoadTimer.Interval = 1
        '
        'PinCB
        '
        Me.PinCB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PinCB.AutoSize = True
        Me.PinCB.BackColor = System.Drawing.Color.Transparent
        Me.PinCB.ForeColor = System.Drawing.Color.Black
        Me.PinCB.Location = New System.Drawing.Point(833, 4)
        Me.PinCB.Name = "PinCB"
        Me.PinCB.Size = New System.Drawing.Size(41, 17)
        Me.PinCB.TabIndex = 5
        Me.PinCB.Text = "Pin"
        Me.PinCB.UseVisualStyleBackColor = False
        '
        'flashTimer
        '
        Me.flashTimer.Interval = 500
        '
        'EditableRenderer2
        '
        Me.EditableRenderer2.MaximumValue = 1
        Me.EditableRenderer2.MaxNumberImages = 2
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(886, 473)
        Me.Controls.Add(Me.PinCB)
        Me.Controls.Add(Me.MainTab)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(894, 500)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TORDAREX - FITS4Win2 Header Data Utility"
        Me.MainTab.ResumeLayout(False)
        Me.FITSHeaderToolTab.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.FileListOLV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FileControlPanel.ResumeLayout(False)
        Me.FileControlPanel.PerformLayout()
        CType(Me.FolderListOLV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProgressPanel.ResumeLayout(False)
        Me.ViewTab.ResumeLayout(False)
        Me.HeaderTab.ResumeLayout(False)
        CType(Me.HeaderValsOLV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KeywordSearchPanel.ResumeLayout(False)
        Me.KeywordSearchPanel.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EditPanel.ResumeLayout(False)
        Me.EditPanel.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EditValOLV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ViewUpdatesTab.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PlanPanel.ResumeLayout(False)
        Me.PlanPanel.PerformLayout()
        CType(Me.NewHeaderOLV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RunStatsTab.ResumeLayout(False)
        Me.RunStatsTab.PerformLayout()
        Me.LogPanel.ResumeLayout(False)
        Me.LogPanel.PerformLayout()
        Me.StatsPanel.ResumeLayout(False)
        Me.UpdateStatsPanel.ResumeLayout(False)
        Me.UpdateStatsPanel.PerformLayout()
        Me.ExplorerTab.ResumeLayout(False)
        Me.AboutTab.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.InstallationTab.ResumeLayout(False)
        Me.VersionsTab.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.VersionPanel.ResumeLayout(False)
        Me.VersionPanel.PerformLayout()
        Me.RegistrationTab.ResumeLayout(False)
        Me.RegistrationTab.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.RegisterButtonLayout.ResumeLayout(False)
        Me.SupportLinksTab.ResumeLayout(False)
        Me.LinkPanel.ResumeLayout(False)
        Me.LinkPanel.PerformLayout()
        Me.ReadOnceTab.ResumeLayout(False)
        Me.ToolTab.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
