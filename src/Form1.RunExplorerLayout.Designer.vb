Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.SaveAllCB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SaveAllCB.UseVisualStyleBackColor = False
        '
        'loadSavedCB
        '
        Me.loadSavedCB.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.loadSavedCB.AutoSize = True
        Me.loadSavedCB.BackColor = System.Drawing.Color.Transparent
        Me.loadSavedCB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.loadSavedCB.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.loadSavedCB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.loadSavedCB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loadSavedCB.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.loadSavedCB.Location = New System.Drawing.Point(321, 298)
        Me.loadSavedCB.Margin = New System.Windows.Forms.Padding(0)
        Me.loadSavedCB.Name = "loadSavedCB"
        Me.loadSavedCB.Size = New System.Drawing.Size(60, 40)
        Me.loadSavedCB.TabIndex = 67
        Me.loadSavedCB.Text = "Load files " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "after save"
        Me.loadSavedCB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.loadSavedCB.UseVisualStyleBackColor = False
        '
        'OverWriteCB
        '
        Me.OverWriteCB.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OverWriteCB.AutoSize = True
        Me.OverWriteCB.BackColor = System.Drawing.Color.Transparent
        Me.OverWriteCB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OverWriteCB.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OverWriteCB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OverWriteCB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OverWriteCB.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.OverWriteCB.Location = New System.Drawing.Point(155, 298)
        Me.OverWriteCB.Margin = New System.Windows.Forms.Padding(0)
        Me.OverWriteCB.Name = "OverWriteCB"
        Me.OverWriteCB.Size = New System.Drawing.Size(73, 40)
        Me.OverWriteCB.TabIndex = 7
        Me.OverWriteCB.Text = "Overwrite" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "existing files"
        Me.OverWriteCB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OverWriteCB.UseVisualStyleBackColor = False
        '
        'LogPanel
        '
        Me.LogPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogPanel.BackColor = System.Drawing.Color.LightSlateGray
        Me.LogPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LogPanel.Controls.Add(Me.ProcessLogLbl)
        Me.LogPanel.Controls.Add(Me.AppendLogCB)
        Me.LogPanel.Controls.Add(Me.ClipLoadBut)
        Me.LogPanel.Controls.Add(Me.ClipCpyBut)
        Me.LogPanel.Controls.Add(Me.ClipFileBut)
        Me.LogPanel.Controls.Add(Me.LogLB)
        Me.LogPanel.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.LogPanel.Location = New System.Drawing.Point(0, 0)
        Me.LogPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.LogPanel.Name = "LogPanel"
        Me.LogPanel.Size = New System.Drawing.Size(634, 193)
        Me.LogPanel.TabIndex = 164
        '
        'ProcessLogLbl
        '
        Me.ProcessLogLbl.AutoSize = True
        Me.ProcessLogLbl.BackColor = System.Drawing.Color.SlateGray
        Me.ProcessLogLbl.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcessLogLbl.ForeColor = System.Drawing.Color.AliceBlue
        Me.ProcessLogLbl.Location = New System.Drawing.Point(1, 0)
        Me.ProcessLogLbl.Name = "ProcessLogLbl"
        Me.ProcessLogLbl.Size = New System.Drawing.Size(94, 16)
        Me.ProcessLogLbl.TabIndex = 193
        Me.ProcessLogLbl.Text = "Process Log"
        '
        'AppendLogCB
        '
        Me.AppendLogCB.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AppendLogCB.AutoSize = True
        Me.AppendLogCB.BackColor = System.Drawing.Color.Transparent
        Me.AppendLogCB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.AppendLogCB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppendLogCB.ForeColor = System.Drawing.Color.White
        Me.AppendLogCB.Location = New System.Drawing.Point(541, 2)
        Me.AppendLogCB.Margin = New System.Windows.Forms.Padding(0)
        Me.AppendLogCB.Name = "AppendLogCB"
        Me.AppendLogCB.Size = New System.Drawing.Size(62, 16)
        Me.AppendLogCB.TabIndex = 192
        Me.AppendLogCB.Text = "Append"
        Me.AppendLogCB.UseVisualStyleBackColor = False
        '
        'ClipLoadBut
        '
        Me.ClipLoadBut.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ClipLoadBut.BackColor = System.Drawing.SystemColors.Control
        Me.ClipLoadBut.FlatAppearance.BorderColor = System.Drawing.Color.Turquoise
        Me.ClipLoadBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClipLoadBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClipLoadBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClipLoadBut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClipLoadBut.ForeColor = System.Drawing.Color.Black
        Me.ClipLoadBut.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClipLoadBut.Location = New System.Drawing.Point(302, -3)
        Me.ClipLoadBut.Margin = New System.Windows.Forms.Padding(0)
        Me.ClipLoadBut.Name = "ClipLoadBut"
        Me.ClipLoadBut.Size = New System.Drawing.Size(81, 23)
        Me.ClipLoadBut.TabIndex = 191
        Me.ClipLoadBut.Text = "Load"
        Me.ClipLoadBut.UseVisualStyleBackColor = False
        '
        'ClipCpyBut
        '
        Me.ClipCpyBut.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ClipCpyBut.BackColor = System.Drawing.SystemColors.Control
        Me.ClipCpyBut.FlatAppearance.BorderColor = System.Drawing.Color.Turquoise
        Me.ClipCpyBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClipCpyBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClipCpyBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClipCpyBut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClipCpyBut.ForeColor = System.Drawing.Color.Black
        Me.ClipCpyBut.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClipCpyBut.Location = New System.Drawing.Point(157, -3)
        Me.ClipCpyBut.Margin = New System.Windows.Forms.Padding(0)
        Me.ClipCpyBut.Name = "ClipCpyBut"
        Me.ClipCpyBut.Size = New System.Drawing.Size(81, 23)
        Me.ClipCpyBut.TabIndex = 171
        Me.ClipCpyBut.Text = "Copy"
        Me.ClipCpyBut.UseVisualStyleBackColor = False
        '
        'ClipFileBut
        '
        Me.ClipFileBut.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ClipFileBut.BackColor = System.Drawing.SystemColors.Control
        Me.ClipFileBut.FlatAppearance.BorderColor = System.Drawing.Color.Turquoise
        Me.ClipFileBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClipFileBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClipFileBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClipFileBut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClipFileBut.ForeColor = System.Drawing.Color.Black
        Me.ClipFileBut.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClipFileBut.Location = New System.Drawing.Point(447, -3)
        Me.ClipFileBut.Margin = New System.Windows.Forms.Padding(0)
        Me.ClipFileBut.Name = "ClipFileBut"
        Me.ClipFileBut.Size = New System.Drawing.Size(81, 23)
        Me.ClipFileBut.TabIndex = 187
        Me.ClipFileBut.Text = "Save"
        Me.ClipFileBut.UseVisualStyleBackColor = False
        '
        'LogLB
        '
        Me.LogLB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogLB.BackColor = System.Drawing.Color.SlateGray
        Me.LogLB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LogLB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogLB.ForeColor = System.Drawing.Color.White
        Me.LogLB.FormattingEnabled = True
        Me.LogLB.ItemHeight = 12
        Me.LogLB.Items.AddRange(New Object() {"Ready"})
        Me.LogLB.Location = New System.Drawing.Point(0, 26)
        Me.LogLB.Margin = New System.Windows.Forms.Padding(0)
        Me.LogLB.Name = "LogLB"
        Me.LogLB.Size = New System.Drawing.Size(623, 156)
        Me.LogLB.TabIndex = 156
        '
        'StatsPanel
        '
        Me.StatsPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatsPanel.BackColor = System.Drawing.Color.SlateGray
        Me.StatsPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StatsPanel.Controls.Add(Me.UpdateStatsPanel)
        Me.StatsPanel.ForeColor = System.Drawing.Color.White
        Me.StatsPanel.Location = New System.Drawing.Point(0, 192)
        Me.StatsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.StatsPanel.Name = "StatsPanel"
        Me.StatsPanel.Size = New System.Drawing.Size(631, 101)
        Me.StatsPanel.TabIndex = 172
        '
        'UpdateStatsPanel
        '
        Me.UpdateStatsPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpdateStatsPanel.BackColor = System.Drawing.Color.SlateGray
        Me.UpdateStatsPanel.ColumnCount = 6
        Me.UpdateStatsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0785!))
        Me.UpdateStatsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.68961!))
        Me.UpdateStatsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.82971!))
        Me.UpdateStatsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.52899!))
        Me.UpdateStatsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.00604!))
        Me.UpdateStatsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.86716!))
        Me.UpdateStatsPanel.Controls.Add(Me.Label16, 3, 2)
        Me.UpdateStatsPanel.Controls.Add(Me.Label14, 0, 0)
        Me.UpdateStatsPanel.Controls.Add(Me.Label40, 3, 5)
        Me.UpdateStatsPanel.Controls.Add(Me.Label33, 3, 4)
        Me.UpdateStatsPanel.Controls.Add(Me.Label2, 1, 0)
        Me.UpdateStatsPanel.Controls.Add(Me.Label35, 0, 1)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcPlannedTB, 1, 1)
        Me.UpdateStatsPanel.Controls.Add(Me.Label8, 2, 0)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcAppliedTB, 2, 1)
        Me.UpdateStatsPanel.Controls.Add(Me.Label1, 3, 0)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcFileTotalTB, 3, 1)
        Me.UpdateStatsPanel.Controls.Add(Me.Label34, 4, 0)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcCurrentFileTB, 4, 1)
        Me.UpdateStatsPanel.Controls.Add(Me.Label7, 5, 0)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcFilesSavedTB, 5, 1)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcFilesReplacedTB, 5, 3)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcFilesUpdatedTB, 4, 3)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcFilesUnchangedTB, 4, 5)
        Me.UpdateStatsPanel.Controls.Add(Me.Label12, 4, 4)
        Me.UpdateStatsPanel.Controls.Add(Me.Label19, 3, 3)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcNewFilesTB, 5, 5)
        Me.UpdateStatsPanel.Controls.Add(Me.Label31, 5, 4)
        Me.UpdateStatsPanel.Controls.Add(Me.Label15, 5, 2)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcRecordDeletesTB, 2, 5)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcUpdatesTB, 2, 4)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcInsertsTB, 2, 3)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcReplaceOutTB, 2, 2)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcRecordDeletesInTB, 1, 5)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcUpdatesInTB, 1, 4)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcInsertsInTB, 1, 3)
        Me.UpdateStatsPanel.Controls.Add(Me.ProcReplaceInTB, 1, 2)
        Me.UpdateStatsPanel.Controls.Add(Me.Label23, 0, 5)
        Me.UpdateStatsPanel.Controls.Add(Me.Label38, 0, 4)
        Me.UpdateStatsPanel.Controls.Add(Me.Label36, 0, 3)
        Me.UpdateStatsPanel.Controls.Add(Me.Label6, 0, 2)
        Me.UpdateStatsPanel.Controls.Add(Me.Label25, 4, 2)
        Me.UpdateStatsPanel.ForeColor = System.Drawing.Color.Black
        Me.UpdateStatsPanel.Location = New System.Drawing.Point(1, 3)
        Me.UpdateStatsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.UpdateStatsPanel.Name = "UpdateStatsPanel"
        Me.UpdateStatsPanel.RowCount = 6
        Me.UpdateStatsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.UpdateStatsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.UpdateStatsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.UpdateStatsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.UpdateStatsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.UpdateStatsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.UpdateStatsPanel.Size = New System.Drawing.Size(628, 94)
        Me.UpdateStatsPanel.TabIndex = 185
        '
        'Label16
        '
        Me.Label16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.PowderBlue
        Me.Label16.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label16.Location = New System.Drawing.Point(316, 30)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 15)
        Me.Label16.TabIndex = 205
        Me.Label16.Text = " "
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.UseMnemonic = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.SlateGray
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.AliceBlue
        Me.Label14.Location = New System.Drawing.Point(3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 15)
        Me.Label14.TabIndex = 204
        Me.Label14.Text = "Process State"
        '
        'Label40
        '
        Me.Label40.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label40.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label40.Location = New System.Drawing.Point(316, 75)
        Me.Label40.Margin = New System.Windows.Forms.Padding(0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(78, 19)
        Me.Label40.TabIndex = 201
        Me.Label40.Text = " "
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label40.UseMnemonic = False
        '
        'Label33
        '
        Me.Label33.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.PowderBlue
        Me.Label33.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label33.Location = New System.Drawing.Point(316, 60)
        Me.Label33.Margin = New System.Windows.Forms.Padding(0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(78, 15)
        Me.Label33.TabIndex = 201
        Me.Label33.Text = " "
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label33.UseMnemonic = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(126, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 15)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Planned"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label2.UseMnemonic = False
        '
        'Label35
        '
        Me.Label35.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.PowderBlue
        Me.Label35.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label35.Location = New System.Drawing.Point(0, 15)
        Me.Label35.Margin = New System.Windows.Forms.Padding(0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(126, 15)
        Me.Label35.TabIndex = 155
        Me.Label35.Text = "Total"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label35.UseMnemonic = False
        '
        'ProcPlannedTB
        '
        Me.ProcPlannedTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcPlannedTB.AutoSize = True
        Me.ProcPlannedTB.BackColor = System.Drawing.Color.PowderBlue
        Me.ProcPlannedTB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcPlannedTB.ForeColor = System.Drawing.Color.Black
        Me.ProcPlannedTB.Location = New System.Drawing.Point(126, 15)
        Me.ProcPlannedTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcPlannedTB.Name = "ProcPlannedTB"
        Me.ProcPlannedTB.Size = New System.Drawing.Size(79, 15)
        Me.ProcPlannedTB.TabIndex = 187
        Me.ProcPlannedTB.Text = "0"
        Me.ProcPlannedTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcPlannedTB.UseMnemonic = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(205, 0)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 15)
        Me.Label8.TabIndex = 158
        Me.Label8.Text = "Applied"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label8.UseMnemonic = False
        '
        'ProcAppliedTB
        '
        Me.ProcAppliedTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcAppliedTB.AutoSize = True
        Me.ProcAppliedTB.BackColor = System.Drawing.Color.PowderBlue
        Me.ProcAppliedTB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcAppliedTB.ForeColor = System.Drawing.Color.Black
        Me.ProcAppliedTB.Location = New System.Drawing.Point(205, 15)
        Me.ProcAppliedTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcAppliedTB.Name = "ProcAppliedTB"
        Me.ProcAppliedTB.Size = New System.Drawing.Size(111, 15)
        Me.ProcAppliedTB.TabIndex = 188
        Me.ProcAppliedTB.Text = "0"
        Me.ProcAppliedTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcAppliedTB.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.PowderBlue
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label1.Location = New System.Drawing.Point(316, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 196
        Me.Label1.Text = "Selected"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label1.UseMnemonic = False
        '
        'ProcFileTotalTB
        '
        Me.ProcFileTotalTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcFileTotalTB.AutoSize = True
        Me.ProcFileTotalTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcFileTotalTB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcFileTotalTB.ForeColor = System.Drawing.Color.Black
        Me.ProcFileTotalTB.Location = New System.Drawing.Point(316, 15)
        Me.ProcFileTotalTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcFileTotalTB.Name = "ProcFileTotalTB"
        Me.ProcFileTotalTB.Size = New System.Drawing.Size(78, 15)
        Me.ProcFileTotalTB.TabIndex = 191
        Me.ProcFileTotalTB.Text = "0"
        Me.ProcFileTotalTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcFileTotalTB.UseMnemonic = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.PowderBlue
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label34.Location = New System.Drawing.Point(394, 0)
        Me.Label34.Margin = New System.Windows.Forms.Padding(0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(138, 15)
        Me.Label34.TabIndex = 169
        Me.Label34.Text = "Processed"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label34.UseMnemonic = False
        '
        'ProcCurrentFileTB
        '
        Me.ProcCurrentFileTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcCurrentFileTB.AutoSize = True
        Me.ProcCurrentFileTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcCurrentFileTB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcCurrentFileTB.ForeColor = System.Drawing.Color.Black
        Me.ProcCurrentFileTB.Location = New System.Drawing.Point(394, 15)
        Me.ProcCurrentFileTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcCurrentFileTB.Name = "ProcCurrentFileTB"
        Me.ProcCurrentFileTB.Size = New System.Drawing.Size(138, 15)
        Me.ProcCurrentFileTB.TabIndex = 192
        Me.ProcCurrentFileTB.Text = "0"
        Me.ProcCurrentFileTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcCurrentFileTB.UseMnemonic = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.PowderBlue
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(532, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 15)
        Me.Label7.TabIndex = 184
        Me.Label7.Text = "Saved"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label7.UseMnemonic = False
        '
        'ProcFilesSavedTB
        '
        Me.ProcFilesSavedTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcFilesSavedTB.AutoSize = True
        Me.ProcFilesSavedTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcFilesSavedTB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcFilesSavedTB.ForeColor = System.Drawing.Color.Black
        Me.ProcFilesSavedTB.Location = New System.Drawing.Point(532, 15)
        Me.ProcFilesSavedTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcFilesSavedTB.Name = "ProcFilesSavedTB"
        Me.ProcFilesSavedTB.Size = New System.Drawing.Size(96, 15)
        Me.ProcFilesSavedTB.TabIndex = 193
        Me.ProcFilesSavedTB.Text = "0"
        Me.ProcFilesSavedTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcFilesSavedTB.UseMnemonic = False
        '
        'ProcFilesReplacedTB
        '
        Me.ProcFilesReplacedTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcFilesReplacedTB.AutoSize = True
        Me.ProcFilesReplacedTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcFilesReplacedTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcFilesReplacedTB.ForeColor = System.Drawing.Color.Black
        Me.ProcFilesReplacedTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ProcFilesReplacedTB.Location = New System.Drawing.Point(532, 45)
        Me.ProcFilesReplacedTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcFilesReplacedTB.Name = "ProcFilesReplacedTB"
        Me.ProcFilesReplacedTB.Size = New System.Drawing.Size(96, 15)
        Me.ProcFilesReplacedTB.TabIndex = 194
        Me.ProcFilesReplacedTB.Text = "0"
        Me.ProcFilesReplacedTB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ProcFilesReplacedTB.UseMnemonic = False
        '
        'ProcFilesUpdatedTB
        '
        Me.ProcFilesUpdatedTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcFilesUpdatedTB.AutoSize = True
        Me.ProcFilesUpdatedTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcFilesUpdatedTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcFilesUpdatedTB.ForeColor = System.Drawing.Color.Black
        Me.ProcFilesUpdatedTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ProcFilesUpdatedTB.Location = New System.Drawing.Point(394, 45)
        Me.ProcFilesUpdatedTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcFilesUpdatedTB.Name = "ProcFilesUpdatedTB"
        Me.ProcFilesUpdatedTB.Size = New System.Drawing.Size(138, 15)
        Me.ProcFilesUpdatedTB.TabIndex = 193
        Me.ProcFilesUpdatedTB.Text = "0"
        Me.ProcFilesUpdatedTB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ProcFilesUpdatedTB.UseMnemonic = False
        '
        'ProcFilesUnchangedTB
        '
        Me.ProcFilesUnchangedTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcFilesUnchangedTB.AutoSize = True
        Me.ProcFilesUnchangedTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcFilesUnchangedTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcFilesUnchangedTB.ForeColor = System.Drawing.Color.Black
        Me.ProcFilesUnchangedTB.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ProcFilesUnchangedTB.Location = New System.Drawing.Point(394, 75)
        Me.ProcFilesUnchangedTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcFilesUnchangedTB.Name = "ProcFilesUnchangedTB"
        Me.ProcFilesUnchangedTB.Size = New System.Drawing.Size(138, 19)
        Me.ProcFilesUnchangedTB.TabIndex = 194
        Me.ProcFilesUnchangedTB.Text = "0"
        Me.ProcFilesUnchangedTB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ProcFilesUnchangedTB.UseMnemonic = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.PowderBlue
        Me.Label12.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label12.Location = New System.Drawing.Point(394, 60)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(138, 15)
        Me.Label12.TabIndex = 196
        Me.Label12.Text = "Unchanged"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label12.UseMnemonic = False
        '
        'Label19
        '
        Me.Label19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label19.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label19.Location = New System.Drawing.Point(316, 45)
        Me.Label19.Margin = New System.Windows.Forms.Padding(0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(78, 15)
        Me.Label19.TabIndex = 199
        Me.Label19.Text = " "
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.UseMnemonic = False
        '
        'ProcNewFilesTB
        '
        Me.ProcNewFilesTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcNewFilesTB.AutoSize = True
        Me.ProcNewFilesTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcNewFilesTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcNewFilesTB.ForeColor = System.Drawing.Color.Black
        Me.ProcNewFilesTB.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ProcNewFilesTB.Location = New System.Drawing.Point(532, 75)
        Me.ProcNewFilesTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcNewFilesTB.Name = "ProcNewFilesTB"
        Me.ProcNewFilesTB.Size = New System.Drawing.Size(96, 19)
        Me.ProcNewFilesTB.TabIndex = 195
        Me.ProcNewFilesTB.Text = "0"
        Me.ProcNewFilesTB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ProcNewFilesTB.UseMnemonic = False
        '
        'Label31
        '
        Me.Label31.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.PowderBlue
        Me.Label31.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label31.Location = New System.Drawing.Point(532, 60)
        Me.Label31.Margin = New System.Windows.Forms.Padding(0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(96, 15)
        Me.Label31.TabIndex = 172
        Me.Label31.Text = "Created"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label31.UseCompatibleTextRendering = True
        Me.Label31.UseMnemonic = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.PowderBlue
        Me.Label15.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(532, 30)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 15)
        Me.Label15.TabIndex = 196
        Me.Label15.Text = "Replaced"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label15.UseMnemonic = False
        '
        'ProcRecordDeletesTB
        '
        Me.ProcRecordDeletesTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcRecordDeletesTB.AutoSize = True
        Me.ProcRecordDeletesTB.BackColor = System.Drawing.Color.PowderBlue
        Me.ProcRecordDeletesTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcRecordDeletesTB.ForeColor = System.Drawing.Color.Black
        Me.ProcRecordDeletesTB.Location = New System.Drawing.Point(205, 75)
        Me.ProcRecordDeletesTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcRecordDeletesTB.Name = "ProcRecordDeletesTB"
        Me.ProcRecordDeletesTB.Size = New System.Drawing.Size(111, 19)
        Me.ProcRecordDeletesTB.TabIndex = 194
        Me.ProcRecordDeletesTB.Text = "0"
        Me.ProcRecordDeletesTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcRecordDeletesTB.UseMnemonic = False
        '
        'ProcUpdatesTB
        '
        Me.ProcUpdatesTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcUpdatesTB.AutoSize = True
        Me.ProcUpdatesTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcUpdatesTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcUpdatesTB.ForeColor = System.Drawing.Color.Black
        Me.ProcUpdatesTB.Location = New System.Drawing.Point(205, 60)
        Me.ProcUpdatesTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcUpdatesTB.Name = "ProcUpdatesTB"
        Me.ProcUpdatesTB.Size = New System.Drawing.Size(111, 15)
        Me.ProcUpdatesTB.TabIndex = 192
        Me.ProcUpdatesTB.Text = "0"
        Me.ProcUpdatesTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcUpdatesTB.UseMnemonic = False
        '
        'ProcInsertsTB
        '
        Me.ProcInsertsTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcInsertsTB.AutoSize = True
        Me.ProcInsertsTB.BackColor = System.Drawing.Color.PowderBlue
        Me.ProcInsertsTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcInsertsTB.ForeColor = System.Drawing.Color.Black
        Me.ProcInsertsTB.Location = New System.Drawing.Point(205, 45)
        Me.ProcInsertsTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcInsertsTB.Name = "ProcInsertsTB"
        Me.ProcInsertsTB.Size = New System.Drawing.Size(111, 15)
        Me.ProcInsertsTB.TabIndex = 190
        Me.ProcInsertsTB.Text = "0"
        Me.ProcInsertsTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcInsertsTB.UseMnemonic = False
        '
        'ProcReplaceOutTB
        '
        Me.ProcReplaceOutTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcReplaceOutTB.AutoSize = True
        Me.ProcReplaceOutTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcReplaceOutTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcReplaceOutTB.ForeColor = System.Drawing.Color.Black
        Me.ProcReplaceOutTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ProcReplaceOutTB.Location = New System.Drawing.Point(205, 30)
        Me.ProcReplaceOutTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcReplaceOutTB.Name = "ProcReplaceOutTB"
        Me.ProcReplaceOutTB.Size = New System.Drawing.Size(111, 15)
        Me.ProcReplaceOutTB.TabIndex = 201
        Me.ProcReplaceOutTB.Text = "0"
        Me.ProcReplaceOutTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcReplaceOutTB.UseMnemonic = False
        '
        'ProcRecordDeletesInTB
        '
        Me.ProcRecordDeletesInTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcRecordDeletesInTB.AutoSize = True
        Me.ProcRecordDeletesInTB.BackColor = System.Drawing.Color.PowderBlue
        Me.ProcRecordDeletesInTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcRecordDeletesInTB.ForeColor = System.Drawing.Color.Black
        Me.ProcRecordDeletesInTB.Location = New System.Drawing.Point(126, 75)
        Me.ProcRecordDeletesInTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcRecordDeletesInTB.Name = "ProcRecordDeletesInTB"
        Me.ProcRecordDeletesInTB.Size = New System.Drawing.Size(79, 19)
        Me.ProcRecordDeletesInTB.TabIndex = 193
        Me.ProcRecordDeletesInTB.Text = "0"
        Me.ProcRecordDeletesInTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcRecordDeletesInTB.UseMnemonic = False
        '
        'ProcUpdatesInTB
        '
        Me.ProcUpdatesInTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcUpdatesInTB.AutoSize = True
        Me.ProcUpdatesInTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcUpdatesInTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcUpdatesInTB.ForeColor = System.Drawing.Color.Black
        Me.ProcUpdatesInTB.Location = New System.Drawing.Point(126, 60)
        Me.ProcUpdatesInTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcUpdatesInTB.Name = "ProcUpdatesInTB"
        Me.ProcUpdatesInTB.Size = New System.Drawing.Size(79, 15)
        Me.ProcUpdatesInTB.TabIndex = 191
        Me.ProcUpdatesInTB.Text = "0"
        Me.ProcUpdatesInTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcUpdatesInTB.UseMnemonic = False
        '
        'ProcInsertsInTB
        '
        Me.ProcInsertsInTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcInsertsInTB.AutoSize = True
        Me.ProcInsertsInTB.BackColor = System.Drawing.Color.PowderBlue
        Me.ProcInsertsInTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcInsertsInTB.ForeColor = System.Drawing.Color.Black
        Me.ProcInsertsInTB.Location = New System.Drawing.Point(126, 45)
        Me.ProcInsertsInTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcInsertsInTB.Name = "ProcInsertsInTB"
        Me.ProcInsertsInTB.Size = New System.Drawing.Size(79, 15)
        Me.ProcInsertsInTB.TabIndex = 189
        Me.ProcInsertsInTB.Text = "0"
        Me.ProcInsertsInTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcInsertsInTB.UseMnemonic = False
        '
        'ProcReplaceInTB
        '
        Me.ProcReplaceInTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcReplaceInTB.AutoSize = True
        Me.ProcReplaceInTB.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ProcReplaceInTB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcReplaceInTB.ForeColor = System.Drawing.Color.Black
        Me.ProcReplaceInTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ProcReplaceInTB.Location = New System.Drawing.Point(126, 30)
        Me.ProcReplaceInTB.Margin = New System.Windows.Forms.Padding(0)
        Me.ProcReplaceInTB.Name = "ProcReplaceInTB"
        Me.ProcReplaceInTB.Size = New System.Drawing.Size(79, 15)
        Me.ProcReplaceInTB.TabIndex = 202
        Me.ProcReplaceInTB.Text = "0"
        Me.ProcReplaceInTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcReplaceInTB.UseMnemonic = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.PowderBlue
        Me.Label23.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(0, 75)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(126, 19)
        Me.Label23.TabIndex = 176
        Me.Label23.Text = "Delete"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label23.UseMnemonic = False
        '
        'Label38
        '
        Me.Label38.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label38.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(0, 60)
        Me.Label38.Margin = New System.Windows.Forms.Padding(0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(126, 15)
        Me.Label38.TabIndex = 162
        Me.Label38.Text = "Update"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label38.UseMnemonic = False
        '
        'Label36
        '
        Me.Label36.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.PowderBlue
        Me.Label36.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(0, 45)
        Me.Label36.Margin = New System.Windows.Forms.Padding(0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(126, 15)
        Me.Label36.TabIndex = 166
        Me.Label36.Text = "Insert"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label36.UseMnemonic = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label6.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(0, 30)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 15)
        Me.Label6.TabIndex = 203
        Me.Label6.Text = "Replace"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.UseMnemonic = False
        '
        'Label25
        '
        Me.Label25.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.PowderBlue
        Me.Label25.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label25.Location = New System.Drawing.Point(394, 30)
        Me.Label25.Margin = New System.Windows.Forms.Padding(0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(138, 15)
        Me.Label25.TabIndex = 132
        Me.Label25.Text = "Changed"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label25.UseMnemonic = False
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.BackColor = System.Drawing.SystemColors.Control
        Me.SaveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SaveButton.FlatAppearance.BorderColor = System.Drawing.Color.Turquoise
        Me.SaveButton.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.SaveButton.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.ForeColor = System.Drawing.Color.Black
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.Location = New System.Drawing.Point(2, 319)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(0)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(112, 62)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "START"
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'CancelBut
        '
        Me.CancelBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CancelBut.BackColor = System.Drawing.SystemColors.Control
        Me.CancelBut.Enabled = False
        Me.CancelBut.FlatAppearance.BorderColor = System.Drawing.Color.Turquoise
        Me.CancelBut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.SkyBlue
        Me.CancelBut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.CancelBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBut.ForeColor = System.Drawing.Color.Black
        Me.CancelBut.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CancelBut.Location = New System.Drawing.Point(3, 319)
        Me.CancelBut.Margin = New System.Windows.Forms.Padding(0)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(112, 62)
        Me.CancelBut.TabIndex = 121
        Me.CancelBut.Text = "STOP"
        Me.CancelBut.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.CancelBut.UseVisualStyleBackColor = False
        Me.CancelBut.Visible = False
        '
        'ExplorerTab
        '
        Me.ExplorerTab.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ExplorerTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ExplorerTab.Controls.Add(Me.BackButton)
        Me.ExplorerTab.Controls.Add(Me.navigationHistoryCombo)
        Me.ExplorerTab.Controls.Add(Me.ForwardButton)
        Me.ExplorerTab.Controls.Add(Me.ExplorerBrowser)
        Me.ExplorerTab.ForeColor = System.Drawing.Color.Black
        Me.ExplorerTab.Location = New System.Drawing.Point(4, 4)
        Me.ExplorerTab.Margin = New System.Windows.Forms.Padding(0)
        Me.ExplorerTab.Name = "ExplorerTab"
        Me.ExplorerTab.Size = New System.Drawing.Size(638, 393)
        Me.ExplorerTab.TabIndex = 3
        Me.ExplorerTab.Text = "File Explorer"
        Me.ExplorerTab.UseVisualStyleBackColor = True
        '
        'BackButton
        '
        Me.BackButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BackButton.ForeColor = System.Drawing.Color.Black
        Me.BackButton.Image = My.Resources.Resources.arrowleft
        Me.BackButton.Location = New System.Drawing.Point(2, 0)
        Me.BackButton.Margin = New System.Windows.Forms.Padding(0)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(30, 23)
        Me.BackButton.TabIndex = 14
        Me.BackButton.UseVisualStyleBackColor = True
        '
        'navigationHistoryCombo
        '
        Me.navigationHistoryCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navigationHistoryCombo.BackColor = System.Drawing.Color.White
        Me.navigationHistoryCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.navigationHistoryCombo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.navigationHistoryCombo.FormattingEnabled = True
        Me.navigationHistoryCombo.Location = New System.Drawing.Point(64, 1)
        Me.navigationHistoryCombo.Margin = New System.Windows.Forms.Padding(0)
        Me.navigationHistoryCombo.Name = "navigationHistoryCombo"
        Me.navigationHistoryCombo.Size = New System.Drawing.Size(570, 21)
        Me.navigationHistoryCombo.TabIndex = 13
        '
        'ForwardButton
        '
        Me.ForwardButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ForwardButton.ForeColor = System.Drawing.Color.Black
        Me.ForwardButton.Image = My.Resources.Resources.arrowright
        Me.ForwardButton.Location = New System.Drawing.Point(32, 0)
        Me.ForwardButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ForwardButton.Name = "ForwardButton"
        Me.ForwardButton.Size = New System.Drawing.Size(30, 23)
        Me.ForwardButton.TabIndex = 3
        Me.ForwardButton.UseVisualStyleBackColor = True
        '
        'ExplorerBrowser
        '
        Me.ExplorerBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExplorerBrowser.BackColor = System.Drawing.Color.Transparent
        Me.ExplorerBrowser.Location = New System.Drawing.Point(0, 23)
        Me.ExplorerBrowser.Margin = New System.Windows.Forms.Padding(0)
        Me.ExplorerBrowser.Name = "ExplorerBrowser"
        Me.ExplorerBrowser.PropertyBagName = "Microsoft.WindowsAPICodePack.Controls.WindowsForms.ExplorerBrowser"
        Me.ExplorerBrowser.Size = New System.Drawing.Size(634, 366)
        Me.ExplorerBrowser.TabIndex = 0
        '
        'AboutTab
        '
        Me.AboutTab.BackColor = System.Drawing.Color.DimGray
        Me.AboutTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.AboutTab.Controls.Add(Me.Panel3)
        Me.AboutTab.Location = New System.Drawing.Point(4, 24)
        Me.AboutTab.Name = "AboutTab"
        Me.AboutTab.Padding = New System.Windows.Forms.Padding(3)
        Me.AboutTab.Size = New System.Drawing.Size(878, 442)
        Me.AboutTab.TabIndex = 1
        Me.AboutTab.Text = "FITS4Win2"
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.MessageTextBox2)
        Me.Panel3.Controls.Add(Me.ShortRegName)
        Me.Panel3.Controls.Add(Me.shortInstallName)
        Me.Panel3.Controls.Add(Me.AboutDescLabel)
        Me.Panel3.Controls.Add(Me.CopyrightTB)
        Me.Panel3.Controls.Add(Me.BuyNowLink)
        Me.Panel3.Controls.Add(Me.InstallationTab)
        Me.Panel3.Location = New System.Drawing.Point(6, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(865, 432)
        Me.Panel3.TabIndex = 27
        '
        'MessageTextBox2
        '
        Me.MessageTextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessageTextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.MessageTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageTextBox2.ForeColor = System.Drawing.Color.Black
        Me.MessageTextBox2.Location = New System.Drawing.Point(0, 405)
        Me.MessageTextBox2.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.MessageTextBox2.MinimumSize = New System.Drawing.Size(620, 22)
        Me.MessageTextBox2.Name = "MessageTextBox2"
        Me.MessageTextBox2.ReadOnly = True
        Me.MessageTextBox2.ShortcutsEnabled = False
        Me.MessageTextBox2.Size = New System.Drawing.Size(859, 20)
    End Sub
End Class
