Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.KeywordSearchPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.KeywordSearchPanel.MinimumSize = New System.Drawing.Size(600, 0)
        Me.KeywordSearchPanel.Name = "KeywordSearchPanel"
        Me.KeywordSearchPanel.Size = New System.Drawing.Size(626, 112)
        Me.KeywordSearchPanel.TabIndex = 115
        '
        'NewKeywordPropertyCombo
        '
        Me.NewKeywordPropertyCombo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.NewKeywordPropertyCombo.BackColor = System.Drawing.Color.Gainsboro
        Me.NewKeywordPropertyCombo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NewKeywordPropertyCombo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewKeywordPropertyCombo.ForeColor = System.Drawing.Color.Black
        Me.NewKeywordPropertyCombo.FormattingEnabled = True
        Me.NewKeywordPropertyCombo.ItemHeight = 14
        Me.NewKeywordPropertyCombo.Location = New System.Drawing.Point(394, 13)
        Me.NewKeywordPropertyCombo.MaxDropDownItems = 32
        Me.NewKeywordPropertyCombo.Name = "NewKeywordPropertyCombo"
        Me.NewKeywordPropertyCombo.Size = New System.Drawing.Size(170, 22)
        Me.NewKeywordPropertyCombo.TabIndex = 2
        '
        'STOLCB
        '
        Me.STOLCB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.STOLCB.AutoSize = True
        Me.STOLCB.BackColor = System.Drawing.Color.Transparent
        Me.STOLCB.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.STOLCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.STOLCB.ForeColor = System.Drawing.Color.Black
        Me.STOLCB.Location = New System.Drawing.Point(591, 7)
        Me.STOLCB.Name = "STOLCB"
        Me.STOLCB.Size = New System.Drawing.Size(32, 30)
        Me.STOLCB.TabIndex = 159
        Me.STOLCB.Text = "STOL"
        Me.STOLCB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.STOLCB.UseVisualStyleBackColor = False
        '
        'NewLibKeywordCombo
        '
        Me.NewLibKeywordCombo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.NewLibKeywordCombo.BackColor = System.Drawing.Color.LightGray
        Me.NewLibKeywordCombo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NewLibKeywordCombo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewLibKeywordCombo.ForeColor = System.Drawing.Color.Black
        Me.NewLibKeywordCombo.FormattingEnabled = True
        Me.NewLibKeywordCombo.ItemHeight = 14
        Me.NewLibKeywordCombo.Location = New System.Drawing.Point(183, 13)
        Me.NewLibKeywordCombo.MaxDropDownItems = 32
        Me.NewLibKeywordCombo.Name = "NewLibKeywordCombo"
        Me.NewLibKeywordCombo.Size = New System.Drawing.Size(170, 22)
        Me.NewLibKeywordCombo.TabIndex = 89
        '
        'PictureBox8
        '
        Me.PictureBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox8.BackgroundImage = CType(resources.GetObject("PictureBox8.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox8.ErrorImage = Nothing
        Me.PictureBox8.InitialImage = Nothing
        Me.PictureBox8.Location = New System.Drawing.Point(0, 2)
        Me.PictureBox8.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(130, 39)
        Me.PictureBox8.TabIndex = 157
        Me.PictureBox8.TabStop = False
        '
        'EditPanel
        '
        Me.EditPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditPanel.BackColor = System.Drawing.Color.SlateGray
        Me.EditPanel.Controls.Add(Me.CBE)
        Me.EditPanel.Controls.Add(Me.PictureBox1)
        Me.EditPanel.Controls.Add(Me.EditPlanCB)
        Me.EditPanel.Controls.Add(Me.EditSaveCB)
        Me.EditPanel.Controls.Add(Me.EditValOLV)
        Me.EditPanel.Controls.Add(Me.PlanDelBut)
        Me.EditPanel.Controls.Add(Me.PlanInsertBut)
        Me.EditPanel.Controls.Add(Me.PlanUpdateBut)
        Me.EditPanel.Controls.Add(Me.PlanReplaceBut)
        Me.EditPanel.ForeColor = System.Drawing.Color.Black
        Me.EditPanel.Location = New System.Drawing.Point(0, 40)
        Me.EditPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.EditPanel.Name = "EditPanel"
        Me.EditPanel.Size = New System.Drawing.Size(624, 71)
        Me.EditPanel.TabIndex = 153
        '
        'CBE
        '
        Me.CBE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CBE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CBE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CBE.CheckAlign = System.Drawing.ContentAlignment.BottomRight
        Me.CBE.FlatAppearance.BorderSize = 0
        Me.CBE.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CBE.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBE.ForeColor = System.Drawing.Color.Black
        Me.CBE.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.CBE.Location = New System.Drawing.Point(213, 2)
        Me.CBE.Margin = New System.Windows.Forms.Padding(0)
        Me.CBE.Name = "CBE"
        Me.CBE.Size = New System.Drawing.Size(34, 13)
        Me.CBE.TabIndex = 116
        Me.CBE.Text = "E"
        Me.CBE.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CBE.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.CBE.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(41, 49)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 18)
        Me.PictureBox1.TabIndex = 158
        Me.PictureBox1.TabStop = False
        '
        'EditPlanCB
        '
        Me.EditPlanCB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EditPlanCB.AutoSize = True
        Me.EditPlanCB.BackColor = System.Drawing.Color.Transparent
        Me.EditPlanCB.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EditPlanCB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditPlanCB.ForeColor = System.Drawing.Color.White
        Me.EditPlanCB.Location = New System.Drawing.Point(114, 51)
        Me.EditPlanCB.Margin = New System.Windows.Forms.Padding(0)
        Me.EditPlanCB.Name = "EditPlanCB"
        Me.EditPlanCB.Size = New System.Drawing.Size(72, 17)
        Me.EditPlanCB.TabIndex = 96
        Me.EditPlanCB.Text = "or Plan"
        Me.EditPlanCB.UseVisualStyleBackColor = False
        Me.EditPlanCB.Visible = False
        '
        'EditSaveCB
        '
        Me.EditSaveCB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EditSaveCB.AutoSize = True
        Me.EditSaveCB.BackColor = System.Drawing.Color.Transparent
        Me.EditSaveCB.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EditSaveCB.Checked = True
        Me.EditSaveCB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EditSaveCB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditSaveCB.ForeColor = System.Drawing.Color.White
        Me.EditSaveCB.Location = New System.Drawing.Point(4, 51)
        Me.EditSaveCB.Margin = New System.Windows.Forms.Padding(0)
        Me.EditSaveCB.Name = "EditSaveCB"
        Me.EditSaveCB.Size = New System.Drawing.Size(108, 17)
        Me.EditSaveCB.TabIndex = 95
        Me.EditSaveCB.Text = "Apply to File"
        Me.EditSaveCB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EditSaveCB.UseVisualStyleBackColor = False
        Me.EditSaveCB.Visible = False
        '
        'EditValOLV
        '
        Me.EditValOLV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.EditValOLV.Alignment = System.Windows.Forms.ListViewAlignment.Default
        Me.EditValOLV.AllColumns.Add(Me.editStatus)
        Me.EditValOLV.AllColumns.Add(Me.eKeyword)
        Me.EditValOLV.AllColumns.Add(Me.eValue)
        Me.EditValOLV.AllColumns.Add(Me.eComment)
        Me.EditValOLV.AllColumns.Add(Me.eDatatype)
        Me.EditValOLV.AllColumns.Add(Me.eAssignment)
        Me.EditValOLV.AlternateRowBackColor = System.Drawing.Color.PowderBlue
        Me.EditValOLV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditValOLV.AutoArrange = False
        Me.EditValOLV.BackColor = System.Drawing.Color.Black
        Me.EditValOLV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EditValOLV.CellEditActivation = BrightIdeasSoftware.ObjectListView.CellEditActivateMode.SingleClick
        Me.EditValOLV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.editStatus, Me.eKeyword, Me.eValue, Me.eComment})
        Me.EditValOLV.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditValOLV.EmptyListMsg = "Click here to enter or edit values. Use the buttons below to create an update plan" &
    " entry based on these values."
        Me.EditValOLV.EmptyListMsgFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditValOLV.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditValOLV.ForeColor = System.Drawing.Color.White
        Me.EditValOLV.GridLines = True
        Me.EditValOLV.HasCollapsibleGroups = False
        Me.EditValOLV.HeaderMaximumHeight = 12
        Me.EditValOLV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.EditValOLV.HeaderUsesThemes = False
        Me.EditValOLV.HideSelection = False
        Me.EditValOLV.HighlightBackgroundColor = System.Drawing.Color.PaleTurquoise
        Me.EditValOLV.HighlightForegroundColor = System.Drawing.Color.Ivory
        Me.EditValOLV.IsSearchOnSortColumn = False
        Me.EditValOLV.LabelWrap = False
        Me.EditValOLV.Location = New System.Drawing.Point(1, 1)
        Me.EditValOLV.Margin = New System.Windows.Forms.Padding(0)
        Me.EditValOLV.MaximumSize = New System.Drawing.Size(621, 45)
        Me.EditValOLV.MinimumSize = New System.Drawing.Size(621, 45)
        Me.EditValOLV.MultiSelect = False
        Me.EditValOLV.Name = "EditValOLV"
        Me.EditValOLV.OwnerDraw = True
        Me.EditValOLV.PersistentCheckBoxes = False
        Me.EditValOLV.RowHeight = 30
        Me.EditValOLV.Scrollable = False
        Me.EditValOLV.SelectAllOnControlA = False
        Me.EditValOLV.SelectColumnsMenuStaysOpen = False
        Me.EditValOLV.SelectColumnsOnRightClick = False
        Me.EditValOLV.SelectColumnsOnRightClickBehaviour = BrightIdeasSoftware.ObjectListView.ColumnSelectBehaviour.None
        Me.EditValOLV.SelectedColumnTint = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.EditValOLV.ShowFilterMenuOnRightClick = False
        Me.EditValOLV.ShowGroups = False
        Me.EditValOLV.ShowSortIndicators = False
        Me.EditValOLV.Size = New System.Drawing.Size(621, 45)
        Me.EditValOLV.SortGroupItemsByPrimaryColumn = False
        Me.EditValOLV.TabIndex = 94
        Me.EditValOLV.UnfocusedHighlightBackgroundColor = System.Drawing.Color.MediumTurquoise
        Me.EditValOLV.UnfocusedHighlightForegroundColor = System.Drawing.Color.Black
        Me.EditValOLV.UpdateSpaceFillingColumnsWhenDraggingColumnDivider = False
        Me.EditValOLV.UseCellFormatEvents = True
        Me.EditValOLV.UseCompatibleStateImageBehavior = False
        Me.EditValOLV.UseExplorerTheme = True
        Me.EditValOLV.UseOverlays = False
        Me.EditValOLV.UseTranslucentSelection = True
        Me.EditValOLV.View = System.Windows.Forms.View.Details
        '
        'editStatus
        '
        Me.editStatus.AspectName = ""
        Me.editStatus.AutoCompleteEditor = False
        Me.editStatus.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.editStatus.CellPadding = Nothing
        Me.editStatus.Groupable = False
        Me.editStatus.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.editStatus.Hideable = False
        Me.editStatus.ImageAspectName = ""
        Me.editStatus.IsEditable = False
        Me.editStatus.MaximumWidth = 30
        Me.editStatus.MinimumWidth = 30
        Me.editStatus.Searchable = False
        Me.editStatus.Sortable = False
        Me.editStatus.Text = " ?"
        Me.editStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.editStatus.ToolTipText = "Editor Data: ? = Unused, Tick = Added to plan.  X = Excluded from update."
        Me.editStatus.UseFiltering = False
        Me.editStatus.Width = 30
        '
        'eKeyword
        '
        Me.eKeyword.AspectName = "eKeyword"
        Me.eKeyword.AutoCompleteEditor = False
        Me.eKeyword.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.eKeyword.CellPadding = Nothing
        Me.eKeyword.Groupable = False
        Me.eKeyword.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.eKeyword.Hideable = False
        Me.eKeyword.ImageAspectName = ""
        Me.eKeyword.IsEditable = False
        Me.eKeyword.MaximumWidth = 74
        Me.eKeyword.MinimumWidth = 74
        Me.eKeyword.Searchable = False
        Me.eKeyword.Sortable = False
        Me.eKeyword.Text = "Keyword"
        Me.eKeyword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.eKeyword.ToolTipText = "Keyword cannot be changed"
        Me.eKeyword.UseFiltering = False
        Me.eKeyword.Width = 74
        '
        'eValue
        '
        Me.eValue.AspectName = "eValue"
        Me.eValue.AutoCompleteEditor = False
        Me.eValue.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.eValue.CellPadding = Nothing
        Me.eValue.Groupable = False
        Me.eValue.Hideable = False
        Me.eValue.MaximumWidth = 146
        Me.eValue.MinimumWidth = 146
        Me.eValue.Searchable = False
        Me.eValue.Sortable = False
        Me.eValue.Text = "Value"
        Me.eValue.ToolTipText = "Click below to Edit. Enter when done."
        Me.eValue.UseFiltering = False
        Me.eValue.Width = 146
        '
        'eComment
        '
        Me.eComment.AspectName = "eComment"
        Me.eComment.AutoCompleteEditor = False
        Me.eComment.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.eComment.CellPadding = Nothing
        Me.eComment.Groupable = False
        Me.eComment.MaximumWidth = 369
        Me.eComment.MinimumWidth = 369
        Me.eComment.Searchable = False
        Me.eComment.Sortable = False
        Me.eComment.Text = "Comment"
        Me.eComment.ToolTipText = "Click below to edit Comment only. (For non-string data types)"
        Me.eComment.UseFiltering = False
        Me.eComment.Width = 369
        '
        'eDatatype
        '
        Me.eDatatype.AspectName = "eDatatype"
        Me.eDatatype.AutoCompleteEditor = False
        Me.eDatatype.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.eDatatype.CellPadding = Nothing
        Me.eDatatype.Groupable = False
        Me.eDatatype.IsEditable = False
        Me.eDatatype.IsVisible = False
        Me.eDatatype.MaximumWidth = 0
        Me.eDatatype.MinimumWidth = 0
        Me.eDatatype.Searchable = False
        Me.eDatatype.ShowTextInHeader = False
        Me.eDatatype.Sortable = False
        Me.eDatatype.Text = ""
        Me.eDatatype.UseFiltering = False
        Me.eDatatype.Width = 0
        '
        'eAssignment
        '
        Me.eAssignment.CellPadding = Nothing
        Me.eAssignment.IsVisible = False
        '
        'PlanDelBut
        '
        Me.PlanDelBut.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PlanDelBut.BackColor = System.Drawing.SystemColors.Control
        Me.PlanDelBut.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.PlanDelBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.PlanDelBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PlanDelBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PlanDelBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlanDelBut.ForeColor = System.Drawing.Color.Black
        Me.PlanDelBut.Location = New System.Drawing.Point(518, 49)
        Me.PlanDelBut.Margin = New System.Windows.Forms.Padding(0)
        Me.PlanDelBut.Name = "PlanDelBut"
        Me.PlanDelBut.Size = New System.Drawing.Size(90, 20)
        Me.PlanDelBut.TabIndex = 68
        Me.PlanDelBut.Text = "Delete"
        Me.PlanDelBut.UseCompatibleTextRendering = True
        Me.PlanDelBut.UseVisualStyleBackColor = False
        '
        'PlanInsertBut
        '
        Me.PlanInsertBut.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PlanInsertBut.BackColor = System.Drawing.SystemColors.Control
        Me.PlanInsertBut.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.PlanInsertBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.PlanInsertBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PlanInsertBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PlanInsertBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlanInsertBut.ForeColor = System.Drawing.Color.Black
        Me.PlanInsertBut.Location = New System.Drawing.Point(412, 49)
        Me.PlanInsertBut.Margin = New System.Windows.Forms.Padding(0)
        Me.PlanInsertBut.Name = "PlanInsertBut"
        Me.PlanInsertBut.Size = New System.Drawing.Size(90, 20)
        Me.PlanInsertBut.TabIndex = 87
        Me.PlanInsertBut.Text = "Insert"
        Me.PlanInsertBut.UseCompatibleTextRendering = True
        Me.PlanInsertBut.UseVisualStyleBackColor = False
        '
        'PlanUpdateBut
        '
        Me.PlanUpdateBut.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PlanUpdateBut.BackColor = System.Drawing.SystemColors.Control
        Me.PlanUpdateBut.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.PlanUpdateBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.PlanUpdateBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PlanUpdateBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PlanUpdateBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlanUpdateBut.ForeColor = System.Drawing.Color.Black
        Me.PlanUpdateBut.Location = New System.Drawing.Point(306, 49)
        Me.PlanUpdateBut.Margin = New System.Windows.Forms.Padding(0)
        Me.PlanUpdateBut.Name = "PlanUpdateBut"
        Me.PlanUpdateBut.Size = New System.Drawing.Size(90, 20)
        Me.PlanUpdateBut.TabIndex = 89
        Me.PlanUpdateBut.Text = "Modify"
        Me.PlanUpdateBut.UseCompatibleTextRendering = True
        Me.PlanUpdateBut.UseVisualStyleBackColor = False
        '
        'PlanReplaceBut
        '
        Me.PlanReplaceBut.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PlanReplaceBut.BackColor = System.Drawing.SystemColors.Control
        Me.PlanReplaceBut.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.PlanReplaceBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.PlanReplaceBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PlanReplaceBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PlanReplaceBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlanReplaceBut.ForeColor = System.Drawing.Color.Black
        Me.PlanReplaceBut.Location = New System.Drawing.Point(201, 49)
        Me.PlanReplaceBut.Margin = New System.Windows.Forms.Padding(0)
        Me.PlanReplaceBut.Name = "PlanReplaceBut"
        Me.PlanReplaceBut.Size = New System.Drawing.Size(90, 20)
        Me.PlanReplaceBut.TabIndex = 159
        Me.PlanReplaceBut.Text = "Replace"
        Me.PlanReplaceBut.UseCompatibleTextRendering = True
        Me.PlanReplaceBut.UseVisualStyleBackColor = False
        '
        'PropertyLibTitle
        '
        Me.PropertyLibTitle.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PropertyLibTitle.AutoSize = True
        Me.PropertyLibTitle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PropertyLibTitle.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PropertyLibTitle.ForeColor = System.Drawing.Color.Black
        Me.PropertyLibTitle.Location = New System.Drawing.Point(395, 0)
        Me.PropertyLibTitle.Name = "PropertyLibTitle"
        Me.PropertyLibTitle.Size = New System.Drawing.Size(83, 12)
        Me.PropertyLibTitle.TabIndex = 154
        Me.PropertyLibTitle.Text = "Image Property"
        Me.PropertyLibTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeyWorldLibTitle
        '
        Me.KeyWorldLibTitle.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.KeyWorldLibTitle.AutoSize = True
        Me.KeyWorldLibTitle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.KeyWorldLibTitle.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyWorldLibTitle.ForeColor = System.Drawing.Color.Black
        Me.KeyWorldLibTitle.Location = New System.Drawing.Point(184, 0)
        Me.KeyWorldLibTitle.Name = "KeyWorldLibTitle"
        Me.KeyWorldLibTitle.Size = New System.Drawing.Size(75, 12)
        Me.KeyWorldLibTitle.TabIndex = 128
        Me.KeyWorldLibTitle.Text = "FITS Keyword"
        Me.KeyWorldLibTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NotMatchingLight
        '
        Me.NotMatchingLight.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.NotMatchingLight.BackColor = System.Drawing.Color.LightSteelBlue
        Me.NotMatchingLight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NotMatchingLight.Font = New System.Drawing.Font("Consolas", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotMatchingLight.ForeColor = System.Drawing.Color.Black
        Me.NotMatchingLight.Location = New System.Drawing.Point(359, 3)
        Me.NotMatchingLight.Margin = New System.Windows.Forms.Padding(0)
        Me.NotMatchingLight.MaxLength = 1
        Me.NotMatchingLight.Name = "NotMatchingLight"
        Me.NotMatchingLight.ReadOnly = True
        Me.NotMatchingLight.Size = New System.Drawing.Size(30, 38)
        Me.NotMatchingLight.TabIndex = 138
        Me.NotMatchingLight.Text = "≠"
        Me.NotMatchingLight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AliasMatchingLight
        '
        Me.AliasMatchingLight.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.AliasMatchingLight.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AliasMatchingLight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AliasMatchingLight.Font = New System.Drawing.Font("Consolas", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AliasMatchingLight.ForeColor = System.Drawing.Color.Black
        Me.AliasMatchingLight.Location = New System.Drawing.Point(359, 3)
        Me.AliasMatchingLight.Margin = New System.Windows.Forms.Padding(0)
        Me.AliasMatchingLight.MaxLength = 1
        Me.AliasMatchingLight.Name = "AliasMatchingLight"
        Me.AliasMatchingLight.ReadOnly = True
        Me.AliasMatchingLight.Size = New System.Drawing.Size(30, 38)
        Me.AliasMatchingLight.TabIndex = 139
        Me.AliasMatchingLight.Text = "≈"
        Me.AliasMatchingLight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MatchingLight
        '
        Me.MatchingLight.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.MatchingLight.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MatchingLight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MatchingLight.Font = New System.Drawing.Font("Consolas", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingLight.ForeColor = System.Drawing.Color.Black
        Me.MatchingLight.Location = New System.Drawing.Point(359, 3)
        Me.MatchingLight.Margin = New System.Windows.Forms.Padding(0)
        Me.MatchingLight.MaxLength = 1
        Me.MatchingLight.Name = "MatchingLight"
        Me.MatchingLight.ReadOnly = True
        Me.MatchingLight.Size = New System.Drawing.Size(30, 38)
        Me.MatchingLight.TabIndex = 137
        Me.MatchingLight.Text = "="
        Me.MatchingLight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HeaderNoMatchLight
        '
        Me.HeaderNoMatchLight.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.HeaderNoMatchLight.BackColor = System.Drawing.Color.LightSteelBlue
        Me.HeaderNoMatchLight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.HeaderNoMatchLight.Font = New System.Drawing.Font("Consolas", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderNoMatchLight.ForeColor = System.Drawing.Color.Black
        Me.HeaderNoMatchLight.Location = New System.Drawing.Point(148, 3)
        Me.HeaderNoMatchLight.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderNoMatchLight.MaxLength = 1
        Me.HeaderNoMatchLight.Name = "HeaderNoMatchLight"
        Me.HeaderNoMatchLight.ReadOnly = True
        Me.HeaderNoMatchLight.Size = New System.Drawing.Size(30, 38)
        Me.HeaderNoMatchLight.TabIndex = 141
        Me.HeaderNoMatchLight.Text = "≠"
        Me.HeaderNoMatchLight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HeaderMatchLight
        '
        Me.HeaderMatchLight.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.HeaderMatchLight.BackColor = System.Drawing.Color.LightSteelBlue
        Me.HeaderMatchLight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.HeaderMatchLight.Font = New System.Drawing.Font("Consolas", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderMatchLight.ForeColor = System.Drawing.Color.Black
        Me.HeaderMatchLight.Location = New System.Drawing.Point(148, 3)
        Me.HeaderMatchLight.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderMatchLight.MaxLength = 1
        Me.HeaderMatchLight.Name = "HeaderMatchLight"
        Me.HeaderMatchLight.ReadOnly = True
        Me.HeaderMatchLight.Size = New System.Drawing.Size(30, 38)
        Me.HeaderMatchLight.TabIndex = 140
        Me.HeaderMatchLight.Text = "="
        Me.HeaderMatchLight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HeaderAliasLight
        '
        Me.HeaderAliasLight.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.HeaderAliasLight.BackColor = System.Drawing.Color.LightSteelBlue
        Me.HeaderAliasLight.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.HeaderAliasLight.Font = New System.Drawing.Font("Consolas", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderAliasLight.ForeColor = System.Drawing.Color.Black
        Me.HeaderAliasLight.Location = New System.Drawing.Point(148, 3)
        Me.HeaderAliasLight.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderAliasLight.MaxLength = 1
        Me.HeaderAliasLight.Name = "HeaderAliasLight"
        Me.HeaderAliasLight.ReadOnly = True
        Me.HeaderAliasLight.Size = New System.Drawing.Size(30, 38)
        Me.HeaderAliasLight.TabIndex = 142
        Me.HeaderAliasLight.Text = "≈"
        Me.HeaderAliasLight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ViewUpdatesTab
        '
        Me.ViewUpdatesTab.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ViewUpdatesTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ViewUpdatesTab.Controls.Add(Me.PictureBox5)
        Me.ViewUpdatesTab.Controls.Add(Me.PlanPanel)
        Me.ViewUpdatesTab.Controls.Add(Me.NewHeaderOLV)
        Me.ViewUpdatesTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewUpdatesTab.Location = New System.Drawing.Point(4, 4)
        Me.ViewUpdatesTab.Margin = New System.Windows.Forms.Padding(0)
        Me.ViewUpdatesTab.Name = "ViewUpdatesTab"
        Me.ViewUpdatesTab.Size = New System.Drawing.Size(638, 393)
        Me.ViewUpdatesTab.TabIndex = 1
        Me.ViewUpdatesTab.Text = "Update Plan (0)"
        Me.ViewUpdatesTab.ToolTipText = "List of changes to apply during processing of selected file headers"
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.InitialImage = Nothing
        Me.PictureBox5.Location = New System.Drawing.Point(32, 357)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(95, 21)
        Me.PictureBox5.TabIndex = 159
        Me.PictureBox5.TabStop = False
        '
        'PlanPanel
        '
        Me.PlanPanel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PlanPanel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PlanPanel.Controls.Add(Me.Label3)
        Me.PlanPanel.Controls.Add(Me.NoPlanEntriesBut)
        Me.PlanPanel.Controls.Add(Me.AllPlanEntriesBut)
        Me.PlanPanel.Controls.Add(Me.EntryCountMsg)
        Me.PlanPanel.Controls.Add(Me.Label26)
        Me.PlanPanel.Controls.Add(Me.SelEntryCountMsg)
        Me.PlanPanel.Controls.Add(Me.Label13)
        Me.PlanPanel.Controls.Add(Me.RemovePlansBut)
        Me.PlanPanel.Controls.Add(Me.Label10)
        Me.PlanPanel.Location = New System.Drawing.Point(197, 346)
        Me.PlanPanel.Name = "PlanPanel"
        Me.PlanPanel.Size = New System.Drawing.Size(272, 41)
        Me.PlanPanel.TabIndex = 76
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label3.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(49, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 12)
        Me.Label3.TabIndex = 134
        Me.Label3.Text = "Selected"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoPlanEntriesBut
        '
        Me.NoPlanEntriesBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NoPlanEntriesBut.BackColor = System.Drawing.SystemColors.Control
        Me.NoPlanEntriesBut.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.NoPlanEntriesBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.NoPlanEntriesBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.NoPlanEntriesBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NoPlanEntriesBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoPlanEntriesBut.ForeColor = System.Drawing.Color.Black
        Me.NoPlanEntriesBut.Location = New System.Drawing.Point(103, 3)
        Me.NoPlanEntriesBut.Name = "NoPlanEntriesBut"
        Me.NoPlanEntriesBut.Size = New System.Drawing.Size(55, 23)
        Me.NoPlanEntriesBut.TabIndex = 5
        Me.NoPlanEntriesBut.Text = "None"
        Me.NoPlanEntriesBut.UseVisualStyleBackColor = False
        '
        'AllPlanEntriesBut
        '
        Me.AllPlanEntriesBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AllPlanEntriesBut.BackColor = System.Drawing.SystemColors.Control
        Me.AllPlanEntriesBut.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.AllPlanEntriesBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.AllPlanEntriesBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.AllPlanEntriesBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AllPlanEntriesBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllPlanEntriesBut.ForeColor = System.Drawing.Color.Black
        Me.AllPlanEntriesBut.Location = New System.Drawing.Point(162, 3)
        Me.AllPlanEntriesBut.Name = "AllPlanEntriesBut"
        Me.AllPlanEntriesBut.Size = New System.Drawing.Size(55, 23)
        Me.AllPlanEntriesBut.TabIndex = 4
        Me.AllPlanEntriesBut.Text = "All"
        Me.AllPlanEntriesBut.UseVisualStyleBackColor = False
        '
        'EntryCountMsg
        '
        Me.EntryCountMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EntryCountMsg.BackColor = System.Drawing.Color.SlateGray
        Me.EntryCountMsg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryCountMsg.ForeColor = System.Drawing.Color.White
        Me.EntryCountMsg.Location = New System.Drawing.Point(6, 5)
        Me.EntryCountMsg.Name = "EntryCountMsg"
        Me.EntryCountMsg.ReadOnly = True
        Me.EntryCountMsg.ShortcutsEnabled = False
        Me.EntryCountMsg.Size = New System.Drawing.Size(40, 21)
        Me.EntryCountMsg.TabIndex = 66
        Me.EntryCountMsg.TabStop = False
        Me.EntryCountMsg.Text = "0"
        Me.EntryCountMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label26.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(5, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 12)
        Me.Label26.TabIndex = 132
        Me.Label26.Text = "Entries"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SelEntryCountMsg
        '
        Me.SelEntryCountMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelEntryCountMsg.BackColor = System.Drawing.Color.SlateGray
        Me.SelEntryCountMsg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelEntryCountMsg.ForeColor = System.Drawing.Color.White
        Me.SelEntryCountMsg.Location = New System.Drawing.Point(53, 5)
        Me.SelEntryCountMsg.Name = "SelEntryCountMsg"
        Me.SelEntryCountMsg.ReadOnly = True
        Me.SelEntryCountMsg.ShortcutsEnabled = False
        Me.SelEntryCountMsg.Size = New System.Drawing.Size(40, 21)
        Me.SelEntryCountMsg.TabIndex = 67
        Me.SelEntryCountMsg.TabStop = False
        Me.SelEntryCountMsg.Text = "0"
        Me.SelEntryCountMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(101, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 12)
        Me.Label13.TabIndex = 75
        Me.Label13.Text = "                                      "
        '
        'RemovePlansBut
        '
        Me.RemovePlansBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RemovePlansBut.BackColor = System.Drawing.SystemColors.Control
        Me.RemovePlansBut.FlatAppearance.BorderColor = System.Drawing.Color.DarkTurquoise
        Me.RemovePlansBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.RemovePlansBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.RemovePlansBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemovePlansBut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemovePlansBut.ForeColor = System.Drawing.Color.Red
        Me.RemovePlansBut.Location = New System.Drawing.Point(231, 3)
        Me.RemovePlansBut.Margin = New System.Windows.Forms.Padding(0)
        Me.RemovePlansBut.Name = "RemovePlansBut"
        Me.RemovePlansBut.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.RemovePlansBut.Size = New System.Drawing.Size(25, 23)
        Me.RemovePlansBut.TabIndex = 6
        Me.RemovePlansBut.Text = "X"
        Me.RemovePlansBut.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(223, 27)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 10)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "Remove"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NewHeaderOLV
        '
        Me.NewHeaderOLV.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.NewHeaderOLV.AllColumns.Add(Me.RemoveEdit)
        Me.NewHeaderOLV.AllColumns.Add(Me.editKeyWord)
        Me.NewHeaderOLV.AllColumns.Add(Me.inFile)
        Me.NewHeaderOLV.AllColumns.Add(Me.fromValue)
        Me.NewHeaderOLV.AllColumns.Add(Me.toValue)
        Me.NewHeaderOLV.AllColumns.Add(Me.UpdateType)
        Me.NewHeaderOLV.AlternateRowBackColor = System.Drawing.Color.DimGray
        Me.NewHeaderOLV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Top) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NewHeaderOLV.AutoArrange = False
        Me.NewHeaderOLV.BackColor = System.Drawing.Color.SlateGray
        Me.NewHeaderOLV.CellEditActivation = BrightIdeasSoftware.ObjectListView.CellEditActivateMode.SingleClick
        Me.NewHeaderOLV.CheckBoxes = True
        Me.NewHeaderOLV.CheckedAspectName = "RemoveEdit"
        Me.NewHeaderOLV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.RemoveEdit, Me.editKeyWord, Me.inFile, Me.fromValue, Me.toValue, Me.UpdateType})
        Me.NewHeaderOLV.EmptyListMsg = resources.GetString("NewHeaderOLV.EmptyListMsg")
        Me.NewHeaderOLV.EmptyListMsgFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewHeaderOLV.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewHeaderOLV.ForeColor = System.Drawing.Color.White
        Me.NewHeaderOLV.FullRowSelect = True
        Me.NewHeaderOLV.HasCollapsibleGroups = False
        Me.NewHeaderOLV.HeaderMaximumHeight = 15
        Me.NewHeaderOLV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.NewHeaderOLV.HeaderUsesThemes = False
        Me.NewHeaderOLV.HideSelection = False
        Me.NewHeaderOLV.HighlightBackgroundColor = System.Drawing.Color.LightBlue
        Me.NewHeaderOLV.HighlightForegroundColor = System.Drawing.Color.Green
        Me.NewHeaderOLV.IsSearchOnSortColumn = False
        Me.NewHeaderOLV.LabelWrap = False
        Me.NewHeaderOLV.Location = New System.Drawing.Point(0, 0)
        Me.NewHeaderOLV.Margin = New System.Windows.Forms.Padding(0)
        Me.NewHeaderOLV.MultiSelect = False
        Me.NewHeaderOLV.Name = "NewHeaderOLV"
        Me.NewHeaderOLV.OwnerDraw = True
        Me.NewHeaderOLV.SelectColumnsOnRightClick = False
        Me.NewHeaderOLV.SelectColumnsOnRightClickBehaviour = BrightIdeasSoftware.ObjectListView.ColumnSelectBehaviour.None
        Me.NewHeaderOLV.ShowFilterMenuOnRightClick = False
        Me.NewHeaderOLV.ShowImagesOnSubItems = True
        Me.NewHeaderOLV.ShowSortIndicators = False
        Me.NewHeaderOLV.Size = New System.Drawing.Size(634, 344)
        Me.NewHeaderOLV.SortGroupItemsByPrimaryColumn = False
        Me.NewHeaderOLV.TabIndex = 1
        Me.NewHeaderOLV.UseCompatibleStateImageBehavior = False
        Me.NewHeaderOLV.UseExplorerTheme = True
        Me.NewHeaderOLV.UseSubItemCheckBoxes = True
        Me.NewHeaderOLV.UseTranslucentSelection = True
        Me.NewHeaderOLV.View = System.Windows.Forms.View.Details
        '
        'RemoveEdit
        '
        Me.RemoveEdit.AspectName = "RemoveEdit"
        Me.RemoveEdit.CellPadding = Nothing
        Me.RemoveEdit.CheckBoxes = True
        Me.RemoveEdit.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RemoveEdit.Searchable = False
        Me.RemoveEdit.Sortable = False
        Me.RemoveEdit.Text = "  X"
        Me.RemoveEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RemoveEdit.ToolTipText = "Tick the entry to remove it"
        Me.RemoveEdit.Width = 25
        '
        'editKeyWord
        '
        Me.editKeyWord.AspectName = "editKeyWord"
        Me.editKeyWord.AutoCompleteEditor = False
        Me.editKeyWord.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.editKeyWord.CellPadding = Nothing
        Me.editKeyWord.Groupable = False
        Me.editKeyWord.Hideable = False
        Me.editKeyWord.IsEditable = False
        Me.editKeyWord.Sortable = False
        Me.editKeyWord.Text = "KeyWord"
        Me.editKeyWord.ToolTipText = "The Keyword for this update"
        Me.editKeyWord.UseFiltering = False
        '
        'inFile
        '
        Me.inFile.AutoCompleteEditor = False
        Me.inFile.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.inFile.CellPadding = Nothing
        Me.inFile.Groupable = False
        Me.inFile.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.inFile.Hideable = False
        Me.inFile.IsEditable = False
        Me.inFile.Searchable = False
        Me.inFile.Sortable = False
        Me.inFile.Text = "in file?"
        Me.inFile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.inFile.ToolTipText = "Is this value required to exist in the file for this update to occur?"
        Me.inFile.Width = 40
        '
        'fromValue
        '
        Me.fromValue.AspectName = "oldValue"
        Me.fromValue.AutoCompleteEditor = False
        Me.fromValue.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.fromValue.CellPadding = Nothing
        Me.fromValue.Groupable = False
        Me.fromValue.Hideable = False
        Me.fromValue.IsEditable = False
        Me.fromValue.Searchable = False
        Me.fromValue.Sortable = False
        Me.fromValue.Text = "With value"
        Me.fromValue.ToolTipText = "The Keyword value must exactly match this"
        Me.fromValue.UseFiltering = False
        Me.fromValue.Width = 205
        '
        'toValue
        '
        Me.toValue.AspectName = "newValue"
        Me.toValue.AutoCompleteEditor = False
        Me.toValue.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.toValue.CellPadding = Nothing
        Me.toValue.Groupable = False
        Me.toValue.Hideable = False
        Me.toValue.IsEditable = False
        Me.toValue.Searchable = False
        Me.toValue.Sortable = False
        Me.toValue.Text = "Becomes"
        Me.toValue.ToolTipText = "The new Keyword value"
        Me.toValue.UseFiltering = False
        Me.toValue.Width = 230
        '
        'UpdateType
        '
        Me.UpdateType.AspectName = ""
        Me.UpdateType.AutoCompleteEditor = False
        Me.UpdateType.AutoCompleteEditorMode = System.Windows.Forms.AutoCompleteMode.None
        Me.UpdateType.CellPadding = Nothing
        Me.UpdateType.Groupable = False
        Me.UpdateType.HeaderTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UpdateType.Hideable = False
        Me.UpdateType.IsEditable = False
        Me.UpdateType.MaximumWidth = 55
        Me.UpdateType.MinimumWidth = 0
        Me.UpdateType.Searchable = False
        Me.UpdateType.Sortable = False
        Me.UpdateType.Text = "Type"
        Me.UpdateType.ToolTipText = "Insert, Modify, Replace, Delete"
        Me.UpdateType.UseFiltering = False
        Me.UpdateType.Width = 55
        '
        'RunStatsTab
        '
        Me.RunStatsTab.BackColor = System.Drawing.Color.LightSteelBlue
        Me.RunStatsTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.RunStatsTab.Controls.Add(Me.Label9)
        Me.RunStatsTab.Controls.Add(Me.TBFolderOut)
        Me.RunStatsTab.Controls.Add(Me.LogLoadedCB)
        Me.RunStatsTab.Controls.Add(Me.SaveArrowBut)
        Me.RunStatsTab.Controls.Add(Me.AppendLogCB2)
        Me.RunStatsTab.Controls.Add(Me.saveLogCB)
        Me.RunStatsTab.Controls.Add(Me.InputPathCB)
        Me.RunStatsTab.Controls.Add(Me.SaveAllCB)
        Me.RunStatsTab.Controls.Add(Me.loadSavedCB)
        Me.RunStatsTab.Controls.Add(Me.OverWriteCB)
        Me.RunStatsTab.Controls.Add(Me.LogPanel)
        Me.RunStatsTab.Controls.Add(Me.StatsPanel)
        Me.RunStatsTab.Controls.Add(Me.SaveButton)
        Me.RunStatsTab.Controls.Add(Me.CancelBut)
        Me.RunStatsTab.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.RunStatsTab.Location = New System.Drawing.Point(4, 4)
        Me.RunStatsTab.Margin = New System.Windows.Forms.Padding(0)
        Me.RunStatsTab.Name = "RunStatsTab"
        Me.RunStatsTab.Size = New System.Drawing.Size(638, 393)
        Me.RunStatsTab.TabIndex = 2
        Me.RunStatsTab.Text = "Process Files (0)"
        Me.RunStatsTab.ToolTipText = "Selected output folder and apply update plan to selected files."
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(1, 297)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 16)
        Me.Label9.TabIndex = 204
        Me.Label9.Text = "Process"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TBFolderOut
        '
        Me.TBFolderOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBFolderOut.BackColor = System.Drawing.Color.LightYellow
        Me.TBFolderOut.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBFolderOut.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFolderOut.ForeColor = System.Drawing.Color.Black
        Me.TBFolderOut.Location = New System.Drawing.Point(118, 342)
        Me.TBFolderOut.Margin = New System.Windows.Forms.Padding(0)
        Me.TBFolderOut.Name = "TBFolderOut"
        Me.TBFolderOut.ReadOnly = True
        Me.TBFolderOut.Size = New System.Drawing.Size(510, 14)
        Me.TBFolderOut.TabIndex = 0
        Me.TBFolderOut.TabStop = False
        Me.TBFolderOut.Text = "Input"
        Me.TBFolderOut.WordWrap = False
        '
        'LogLoadedCB
        '
        Me.LogLoadedCB.AutoSize = True
        Me.LogLoadedCB.BackColor = System.Drawing.Color.Transparent
        Me.LogLoadedCB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.LogLoadedCB.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LogLoadedCB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogLoadedCB.ForeColor = System.Drawing.Color.Black
        Me.LogLoadedCB.Location = New System.Drawing.Point(555, 362)
        Me.LogLoadedCB.Margin = New System.Windows.Forms.Padding(0)
        Me.LogLoadedCB.Name = "LogLoadedCB"
        Me.LogLoadedCB.Size = New System.Drawing.Size(45, 16)
        Me.LogLoadedCB.TabIndex = 192
        Me.LogLoadedCB.Text = "Loaded"
        Me.LogLoadedCB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LogLoadedCB.UseVisualStyleBackColor = False
        Me.LogLoadedCB.Visible = False
        '
        'SaveArrowBut
        '
        Me.SaveArrowBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SaveArrowBut.BackColor = System.Drawing.SystemColors.Control
        Me.SaveArrowBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SaveArrowBut.FlatAppearance.BorderColor = System.Drawing.Color.Turquoise
        Me.SaveArrowBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.SaveArrowBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.SaveArrowBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveArrowBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveArrowBut.ForeColor = System.Drawing.Color.Black
        Me.SaveArrowBut.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveArrowBut.Location = New System.Drawing.Point(117, 359)
        Me.SaveArrowBut.Margin = New System.Windows.Forms.Padding(0)
        Me.SaveArrowBut.Name = "SaveArrowBut"
        Me.SaveArrowBut.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.SaveArrowBut.Size = New System.Drawing.Size(140, 21)
        Me.SaveArrowBut.TabIndex = 110
        Me.SaveArrowBut.Text = "Select Output Folder"
        Me.SaveArrowBut.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.SaveArrowBut.UseCompatibleTextRendering = True
        Me.SaveArrowBut.UseVisualStyleBackColor = False
        '
        'AppendLogCB2
        '
        Me.AppendLogCB2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.AppendLogCB2.AutoSize = True
        Me.AppendLogCB2.BackColor = System.Drawing.Color.Transparent
        Me.AppendLogCB2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.AppendLogCB2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AppendLogCB2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AppendLogCB2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppendLogCB2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.AppendLogCB2.Location = New System.Drawing.Point(488, 298)
        Me.AppendLogCB2.Margin = New System.Windows.Forms.Padding(0)
        Me.AppendLogCB2.Name = "AppendLogCB2"
        Me.AppendLogCB2.Size = New System.Drawing.Size(47, 40)
        Me.AppendLogCB2.TabIndex = 197
        Me.AppendLogCB2.Text = "Append" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to log"
        Me.AppendLogCB2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AppendLogCB2.UseVisualStyleBackColor = False
        '
        'saveLogCB
        '
        Me.saveLogCB.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.saveLogCB.AutoSize = True
        Me.saveLogCB.BackColor = System.Drawing.Color.Transparent
        Me.saveLogCB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.saveLogCB.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.saveLogCB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.saveLogCB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveLogCB.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.saveLogCB.Location = New System.Drawing.Point(410, 298)
        Me.saveLogCB.Margin = New System.Windows.Forms.Padding(0)
        Me.saveLogCB.Name = "saveLogCB"
        Me.saveLogCB.Size = New System.Drawing.Size(42, 40)
        Me.saveLogCB.TabIndex = 189
        Me.saveLogCB.Text = "Save" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "log file"
        Me.saveLogCB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.saveLogCB.UseVisualStyleBackColor = False
        '
        'InputPathCB
        '
        Me.InputPathCB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.InputPathCB.AutoSize = True
        Me.InputPathCB.BackColor = System.Drawing.Color.Transparent
        Me.InputPathCB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.InputPathCB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputPathCB.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.InputPathCB.Location = New System.Drawing.Point(262, 362)
        Me.InputPathCB.Margin = New System.Windows.Forms.Padding(0)
        Me.InputPathCB.Name = "InputPathCB"
        Me.InputPathCB.Size = New System.Drawing.Size(128, 16)
        Me.InputPathCB.TabIndex = 198
        Me.InputPathCB.Text = "Save To Input Folder"
        Me.InputPathCB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.InputPathCB.UseVisualStyleBackColor = False
        '
        'SaveAllCB
        '
        Me.SaveAllCB.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.SaveAllCB.AutoSize = True
        Me.SaveAllCB.BackColor = System.Drawing.Color.Transparent
        Me.SaveAllCB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SaveAllCB.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SaveAllCB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveAllCB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveAllCB.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.SaveAllCB.Location = New System.Drawing.Point(237, 298)
        Me.SaveAllCB.Name = "SaveAllCB"
        Me.SaveAllCB.Size = New System.Drawing.Size(72, 40)
        Me.SaveAllCB.TabIndex = 121
        Me.SaveAllCB.Text = " Save files  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "if unchanged"
    End Sub

End Class
