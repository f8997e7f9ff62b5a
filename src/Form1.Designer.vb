Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        FITSFileDialog = New OpenFileDialog()
        MainTab = New TabControl()
        FITSHeaderToolTab = New TabPage()
        SplitContainer1 = New SplitContainer()
        TBFolderIn = New TextBox()
        FileListOLV = New BrightIdeasSoftware.ObjectListView()
        LoadedFilename = New BrightIdeasSoftware.OLVColumn()
        FileControlPanel = New Panel()
        LoadFolders = New Button()
        fileCountMsg = New TextBox()
        Label11 = New Label()
        LoadImages = New Button()
        Label5 = New Label()
        aLine = New Label()
        RemoveFileButton = New Button()
        SelectCountMsg = New TextBox()
        NoneButton = New Button()
        AppendFilesChk = New CheckBox()
        InvertButton = New Button()
        AllButton = New Button()
        Label37 = New Label()
        FolderListOLV = New BrightIdeasSoftware.ObjectListView()
        OlvColumn1 = New BrightIdeasSoftware.OLVColumn()
        ProgressPanel = New Panel()
        MsgTextBox = New Label()
        LoadProgressBar = New ProgressBar()
        MessageTextBox = New TextBox()
        ViewTab = New TabControl()
        HeaderTab = New TabPage()
        HeaderValsOLV1 = New BrightIdeasSoftware.ObjectListView()
        isEditable = New BrightIdeasSoftware.OLVColumn()
        Keyword = New BrightIdeasSoftware.OLVColumn()
        fullValue = New BrightIdeasSoftware.OLVColumn()
        hValue = New BrightIdeasSoftware.OLVColumn()
        Comment = New BrightIdeasSoftware.OLVColumn()
        KeywordSearchPanel = New Panel()
        NewKeywordPropertyCombo = New ComboBox()
        STOLCB = New CheckBox()
        NewLibKeywordCombo = New ComboBox()
        PictureBox8 = New PictureBox()
        EditPanel = New Panel()
        CBE = New CheckBox()
        PictureBox1 = New PictureBox()
        EditPlanCB = New CheckBox()
        EditSaveCB = New CheckBox()
        EditValOLV = New BrightIdeasSoftware.ObjectListView()
        editStatus = New BrightIdeasSoftware.OLVColumn()
        eKeyword = New BrightIdeasSoftware.OLVColumn()
        eValue = New BrightIdeasSoftware.OLVColumn()
        eComment = New BrightIdeasSoftware.OLVColumn()
        eDatatype = New BrightIdeasSoftware.OLVColumn()
        eAssignment = New BrightIdeasSoftware.OLVColumn()
        PlanDelBut = New Button()
        PlanInsertBut = New Button()
        PlanUpdateBut = New Button()
        PlanReplaceBut = New Button()
        PropertyLibTitle = New Label()
        KeyWorldLibTitle = New Label()
        NotMatchingLight = New TextBox()
        AliasMatchingLight = New TextBox()
        MatchingLight = New TextBox()
        HeaderNoMatchLight = New TextBox()
        HeaderMatchLight = New TextBox()
        HeaderAliasLight = New TextBox()
        ViewUpdatesTab = New TabPage()
        PictureBox5 = New PictureBox()
        PlanPanel = New Panel()
        Label3 = New Label()
        NoPlanEntriesBut = New Button()
        AllPlanEntriesBut = New Button()
        EntryCountMsg = New TextBox()
        Label26 = New Label()
        SelEntryCountMsg = New TextBox()
        Label13 = New Label()
        RemovePlansBut = New Button()
        Label10 = New Label()
        NewHeaderOLV = New BrightIdeasSoftware.ObjectListView()
        RemoveEdit = New BrightIdeasSoftware.OLVColumn()
        editKeyWord = New BrightIdeasSoftware.OLVColumn()
        inFile = New BrightIdeasSoftware.OLVColumn()
        fromValue = New BrightIdeasSoftware.OLVColumn()
        toValue = New BrightIdeasSoftware.OLVColumn()
        UpdateType = New BrightIdeasSoftware.OLVColumn()
        RunStatsTab = New TabPage()
        Label9 = New Label()
        TBFolderOut = New TextBox()
        LogLoadedCB = New CheckBox()
        SaveArrowBut = New Button()
        AppendLogCB2 = New CheckBox()
        saveLogCB = New CheckBox()
        InputPathCB = New CheckBox()
        SaveAllCB = New CheckBox()
        loadSavedCB = New CheckBox()
        OverWriteCB = New CheckBox()
        LogPanel = New Panel()
        ProcessLogLbl = New Label()
        AppendLogCB = New CheckBox()
        ClipLoadBut = New Button()
        ClipCpyBut = New Button()
        ClipFileBut = New Button()
        LogLB = New ListBox()
        StatsPanel = New Panel()
        UpdateStatsPanel = New TableLayoutPanel()
        Label16 = New Label()
        Label14 = New Label()
        Label40 = New Label()
        Label33 = New Label()
        Label2 = New Label()
        Label35 = New Label()
        ProcPlannedTB = New Label()
        Label8 = New Label()
        ProcAppliedTB = New Label()
        Label1 = New Label()
        ProcFileTotalTB = New Label()
        Label34 = New Label()
        ProcCurrentFileTB = New Label()
        Label7 = New Label()
        ProcFilesSavedTB = New Label()
        ProcFilesReplacedTB = New Label()
        ProcFilesUpdatedTB = New Label()
        ProcFilesUnchangedTB = New Label()
        Label12 = New Label()
        Label19 = New Label()
        ProcNewFilesTB = New Label()
        Label31 = New Label()
        Label15 = New Label()
        ProcRecordDeletesTB = New Label()
        ProcUpdatesTB = New Label()
        ProcInsertsTB = New Label()
        ProcReplaceOutTB = New Label()
        ProcRecordDeletesInTB = New Label()
        ProcUpdatesInTB = New Label()
        ProcInsertsInTB = New Label()
        ProcReplaceInTB = New Label()
        Label23 = New Label()
        Label38 = New Label()
        Label36 = New Label()
        Label6 = New Label()
        Label25 = New Label()
        SaveButton = New Button()
        CancelBut = New Button()
        ExplorerTab = New TabPage()
        BackButton = New Button()
        navigationHistoryCombo = New ComboBox()
        ForwardButton = New Button()
        ExplorerBrowser = New Microsoft.WindowsAPICodePack.Controls.WindowsForms.ExplorerBrowser()
        AboutTab = New TabPage()
        Panel3 = New Panel()
        MessageTextBox2 = New TextBox()
        ShortRegName = New Label()
        shortInstallName = New Label()
        AboutDescLabel = New Label()
        CopyrightTB = New TextBox()
        BuyNowLink = New LinkLabel()
        InstallationTab = New TabControl()
        VersionsTab = New TabPage()
        Panel1 = New Panel()
        VersionPanel = New TableLayoutPanel()
        TextBox5 = New TextBox()
        TextBox1 = New TextBox()
        LibVerTB = New TextBox()
        TextBox4 = New TextBox()
        F4W2PkgeTitleTB = New TextBox()
        CPTitleTB = New TextBox()
        CPVerTB = New TextBox()
        VersionsTitleTB = New TextBox()
        WICTitleTB = New TextBox()
        PropTitleTB = New TextBox()
        FITS4WinVerTB = New TextBox()
        WICVerTB = New TextBox()
        PropVerTB = New TextBox()
        F4W2ChkBut = New Button()
        fits4win2ChkBut = New Button()
        TextBox2 = New TextBox()
        PreviewVerTB = New TextBox()
        RegistrationTab = New TabPage()
        RegCodeTB = New TextBox()
        RegNameTB = New TextBox()
        Label4 = New Label()
        Label42 = New Label()
        newRegText = New Label()
        TableLayoutPanel1 = New TableLayoutPanel()
        Label43 = New Label()
        RegisterButtonLayout = New TableLayoutPanel()
        RegEntryBut = New Button()
        RegNowBut = New Button()
        RegBut = New Button()
        SupportLinksTab = New TabPage()
        LinkPanel = New TableLayoutPanel()
        TORDAREXManualLk = New LinkLabel()
        OnlineManualLk = New LinkLabel()
        SoftwareLk = New LinkLabel()
        EmailLk = New LinkLabel()
        TextBox3 = New TextBox()
        ReadOnceTab = New TabPage()
        RichTextBox1 = New RichTextBox()
        ToolTab = New TabPage()
        ToolStatusRTB = New RichTextBox()
        RichTextBoxToolInfo = New RichTextBox()
        CheckedListBoxTools = New CheckedListBox()
        RichTextBoxTools = New RichTextBox()
        BtnRunTool = New Button()
        FolderBrowserDialog1 = New FolderBrowserDialog()
        progressTimer = New Timer(components)
        ResponseTimer = New Timer(components)
        LoadTimer = New Timer(components)
        PinCB = New CheckBox()
        flashTimer = New Timer(components)
        flashTimer2 = New Timer(components)
        uiDecoupleTimer = New Timer(components)
        FITSFolderDialog = New FolderBrowserDialog()
        EditableRenderer2 = New BrightIdeasSoftware.MultiImageRenderer()
        EditableRenderer = New BrightIdeasSoftware.MappedImageRenderer()
        MappedImageRenderer1 = New BrightIdeasSoftware.MappedImageRenderer()
        MainTab.SuspendLayout()
        FITSHeaderToolTab.SuspendLayout()
        CType(SplitContainer1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer1.Panel1.SuspendLayout()
        SplitContainer1.Panel2.SuspendLayout()
        SplitContainer1.SuspendLayout()
        CType(FileListOLV, ComponentModel.ISupportInitialize).BeginInit()
        FileControlPanel.SuspendLayout()
        CType(FolderListOLV, ComponentModel.ISupportInitialize).BeginInit()
        ProgressPanel.SuspendLayout()
        ViewTab.SuspendLayout()
        HeaderTab.SuspendLayout()
        CType(HeaderValsOLV1, ComponentModel.ISupportInitialize).BeginInit()
        KeywordSearchPanel.SuspendLayout()
        CType(PictureBox8, ComponentModel.ISupportInitialize).BeginInit()
        EditPanel.SuspendLayout()
        CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        CType(EditValOLV, ComponentModel.ISupportInitialize).BeginInit()
        ViewUpdatesTab.SuspendLayout()
        CType(PictureBox5, ComponentModel.ISupportInitialize).BeginInit()
        PlanPanel.SuspendLayout()
        CType(NewHeaderOLV, ComponentModel.ISupportInitialize).BeginInit()
        RunStatsTab.SuspendLayout()
        LogPanel.SuspendLayout()
        StatsPanel.SuspendLayout()
        UpdateStatsPanel.SuspendLayout()
        ExplorerTab.SuspendLayout()
        AboutTab.SuspendLayout()
        Panel3.SuspendLayout()
        InstallationTab.SuspendLayout()
        VersionsTab.SuspendLayout()
        Panel1.SuspendLayout()
        VersionPanel.SuspendLayout()
        RegistrationTab.SuspendLayout()
        TableLayoutPanel1.SuspendLayout()
        RegisterButtonLayout.SuspendLayout()
        SupportLinksTab.SuspendLayout()
        LinkPanel.SuspendLayout()
        ReadOnceTab.SuspendLayout()
        ToolTab.SuspendLayout()
        SuspendLayout()
        ' 
        ' FITSFileDialog
        ' 
        FITSFileDialog.AddExtension = False
        FITSFileDialog.DefaultExt = "*.fts"
        FITSFileDialog.Filter = "FITS files|*.fts;*.fit;*.fits"
        FITSFileDialog.Multiselect = True
        ' 
        ' MainTab
        ' 
        MainTab.AllowDrop = True
        MainTab.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        MainTab.Controls.Add(FITSHeaderToolTab)
        MainTab.Controls.Add(AboutTab)
        MainTab.Controls.Add(ToolTab)
        MainTab.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        MainTab.HotTrack = True
        MainTab.ImeMode = ImeMode.Off
        MainTab.Location = New Point(0, 4)
        MainTab.Margin = New Padding(0)
        MainTab.Name = "MainTab"
        MainTab.Padding = New Point(0, 0)
        MainTab.SelectedIndex = 0
        MainTab.Size = New Size(886, 470)
        MainTab.TabIndex = 0
        ' 
        ' FITSHeaderToolTab
        ' 
        FITSHeaderToolTab.BackColor = Color.LightSteelBlue
        FITSHeaderToolTab.Controls.Add(SplitContainer1)
        FITSHeaderToolTab.ForeColor = Color.Black
        FITSHeaderToolTab.Location = New Point(4, 24)
        FITSHeaderToolTab.Margin = New Padding(0)
        FITSHeaderToolTab.Name = "FITSHeaderToolTab"
        FITSHeaderToolTab.Size = New Size(878, 442)
        FITSHeaderToolTab.TabIndex = 0
        FITSHeaderToolTab.Text = "FITS Header Tool"
        ' 
        ' SplitContainer1
        ' 
        SplitContainer1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        SplitContainer1.BackColor = Color.LightSteelBlue
        SplitContainer1.BorderStyle = BorderStyle.FixedSingle
        SplitContainer1.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        SplitContainer1.ForeColor = Color.Black
        SplitContainer1.Location = New Point(0, 0)
        SplitContainer1.Margin = New Padding(0)
        SplitContainer1.MinimumSize = New Size(862, 420)
        SplitContainer1.Name = "SplitContainer1"
        ' 
        ' SplitContainer1.Panel1
        ' 
        SplitContainer1.Panel1.BackColor = Color.LightSteelBlue
        SplitContainer1.Panel1.Controls.Add(TBFolderIn)
        SplitContainer1.Panel1.Controls.Add(FileListOLV)
        SplitContainer1.Panel1.Controls.Add(FileControlPanel)
        SplitContainer1.Panel1.Controls.Add(FolderListOLV)
        SplitContainer1.Panel1.RightToLeft = RightToLeft.No
        SplitContainer1.Panel1MinSize = 230
        ' 
        ' SplitContainer1.Panel2
        ' 
        SplitContainer1.Panel2.BackColor = Color.LightSteelBlue
        SplitContainer1.Panel2.CausesValidation = False
        SplitContainer1.Panel2.Controls.Add(ProgressPanel)
        SplitContainer1.Panel2.Controls.Add(MessageTextBox)
        SplitContainer1.Panel2.Controls.Add(ViewTab)
        SplitContainer1.Panel2.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        SplitContainer1.Panel2.ForeColor = Color.Black
        SplitContainer1.Panel2.RightToLeft = RightToLeft.No
        SplitContainer1.Size = New Size(881, 442)
        SplitContainer1.SplitterDistance = 233
        SplitContainer1.SplitterWidth = 2
        SplitContainer1.TabIndex = 31
        SplitContainer1.TabStop = False
        ' 
        ' TBFolderIn
        ' 
        TBFolderIn.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        TBFolderIn.BackColor = Color.SlateGray
        TBFolderIn.BorderStyle = BorderStyle.FixedSingle
        TBFolderIn.Font = New Font("Verdana", 6.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        TBFolderIn.ForeColor = Color.White
        TBFolderIn.Location = New Point(1, 2)
        TBFolderIn.Margin = New Padding(0)
        TBFolderIn.Name = "TBFolderIn"
        TBFolderIn.ReadOnly = True
        TBFolderIn.Size = New Size(228, 18)
        TBFolderIn.TabIndex = 3
        TBFolderIn.TabStop = False
        TBFolderIn.WordWrap = False
        ' 
        ' FileListOLV
        ' 
        FileListOLV.AllColumns.Add(LoadedFilename)
        FileListOLV.AllowDrop = True
        FileListOLV.AlternateRowBackColor = Color.DimGray
        FileListOLV.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        FileListOLV.AutoArrange = False
        FileListOLV.BackColor = Color.SlateGray
        FileListOLV.BorderStyle = BorderStyle.FixedSingle
        FileListOLV.CheckBoxes = True
        FileListOLV.CheckedAspectName = "isSelected"
        FileListOLV.Columns.AddRange(New ColumnHeader() {LoadedFilename})
        FileListOLV.EmptyListMsg = "Press the Load button below to load files or drag and drop them into here. "
        FileListOLV.EmptyListMsgFont = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FileListOLV.Font = New Font("Verdana", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FileListOLV.ForeColor = Color.White
        FileListOLV.FullRowSelect = True
        FileListOLV.HeaderStyle = ColumnHeaderStyle.None
        FileListOLV.HeaderUsesThemes = False
        FileListOLV.HideSelection = False
        FileListOLV.IsSimpleDropSink = True
        FileListOLV.LabelWrap = False
        FileListOLV.Location = New Point(1, 22)
        FileListOLV.Margin = New Padding(0)
        FileListOLV.MinimumSize = New Size(225, 265)
        FileListOLV.MultiSelect = False
        FileListOLV.Name = "FileListOLV"
        FileListOLV.OverlayImage.Alignment = ContentAlignment.MiddleCenter
        FileListOLV.OwnerDraw = True
        FileListOLV.SelectedColumnTint = Color.FromArgb(CByte(15), CByte(192), CByte(192), CByte(192))
        FileListOLV.ShowGroups = False
        FileListOLV.ShowHeaderInAllViews = False
        FileListOLV.ShowImagesOnSubItems = True
        FileListOLV.ShowSortIndicators = False
        FileListOLV.Size = New Size(228, 336)
        FileListOLV.SortGroupItemsByPrimaryColumn = False
        FileListOLV.TabIndex = 1
        FileListOLV.UseCompatibleStateImageBehavior = False
        FileListOLV.UseOverlays = False
        FileListOLV.UseSubItemCheckBoxes = True
        FileListOLV.UseTranslucentSelection = True
        FileListOLV.View = View.Details
        ' 
        ' LoadedFilename
        ' 
        LoadedFilename.AspectName = "loadedFilename"
        LoadedFilename.AutoCompleteEditor = False
        LoadedFilename.AutoCompleteEditorMode = AutoCompleteMode.None
        LoadedFilename.CellPadding = Nothing
        LoadedFilename.FillsFreeSpace = True
        LoadedFilename.Groupable = False
        LoadedFilename.Hideable = False
        LoadedFilename.IsEditable = False
        LoadedFilename.MinimumWidth = 180
        LoadedFilename.Searchable = False
        LoadedFilename.ShowTextInHeader = False
        LoadedFilename.Sortable = False
        LoadedFilename.Text = ""
        LoadedFilename.Width = 200
        ' 
        ' FileControlPanel
        ' 
        FileControlPanel.Anchor = AnchorStyles.Bottom
        FileControlPanel.BackColor = Color.LightSteelBlue
        FileControlPanel.Controls.Add(LoadFolders)
        FileControlPanel.Controls.Add(fileCountMsg)
        FileControlPanel.Controls.Add(Label11)
        FileControlPanel.Controls.Add(LoadImages)
        FileControlPanel.Controls.Add(Label5)
        FileControlPanel.Controls.Add(aLine)
        FileControlPanel.Controls.Add(RemoveFileButton)
        FileControlPanel.Controls.Add(SelectCountMsg)
        FileControlPanel.Controls.Add(NoneButton)
        FileControlPanel.Controls.Add(AppendFilesChk)
        FileControlPanel.Controls.Add(InvertButton)
        FileControlPanel.Controls.Add(AllButton)
        FileControlPanel.Controls.Add(Label37)
        FileControlPanel.Location = New Point(1, 358)
        FileControlPanel.Margin = New Padding(0)
        FileControlPanel.Name = "FileControlPanel"
        FileControlPanel.Size = New Size(227, 79)
        FileControlPanel.TabIndex = 73
        ' 
        ' LoadFolders
        ' 
        LoadFolders.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        LoadFolders.BackColor = SystemColors.Control
        LoadFolders.FlatAppearance.BorderColor = Color.DarkTurquoise
        LoadFolders.FlatAppearance.MouseDownBackColor = SystemColors.GradientActiveCaption
        LoadFolders.FlatAppearance.MouseOverBackColor = SystemColors.GradientInactiveCaption
        LoadFolders.FlatStyle = FlatStyle.Flat
        LoadFolders.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LoadFolders.ForeColor = Color.Black
        LoadFolders.Location = New Point(125, 19)
        LoadFolders.Margin = New Padding(0)
        LoadFolders.Name = "LoadFolders"
        LoadFolders.Size = New Size(61, 23)
        LoadFolders.TabIndex = 134
        LoadFolders.Text = "Folders"
        LoadFolders.UseVisualStyleBackColor = False
        LoadFolders.Visible = False
        ' 
        ' fileCountMsg
        ' 
        fileCountMsg.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        fileCountMsg.BackColor = Color.SlateGray
        fileCountMsg.Font = New Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        fileCountMsg.ForeColor = Color.White
        fileCountMsg.Location = New Point(8, 21)
        fileCountMsg.Margin = New Padding(0)
        fileCountMsg.Name = "fileCountMsg"
        fileCountMsg.ReadOnly = True
        fileCountMsg.ShortcutsEnabled = False
        fileCountMsg.Size = New Size(40, 21)
        fileCountMsg.TabIndex = 65
        fileCountMsg.TabStop = False
        fileCountMsg.Text = "0"
        fileCountMsg.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label11
        ' 
        Label11.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Label11.AutoSize = True
        Label11.Font = New Font("Verdana", 6.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label11.ForeColor = Color.Black
        Label11.Location = New Point(8, 10)
        Label11.Margin = New Padding(0)
        Label11.Name = "Label11"
        Label11.Size = New Size(41, 12)
        Label11.TabIndex = 133
        Label11.Text = "Loaded"
        ' 
        ' LoadImages
        ' 
        LoadImages.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        LoadImages.BackColor = SystemColors.Control
        LoadImages.FlatAppearance.BorderColor = Color.DarkTurquoise
        LoadImages.FlatAppearance.MouseDownBackColor = SystemColors.GradientActiveCaption
        LoadImages.FlatAppearance.MouseOverBackColor = SystemColors.GradientInactiveCaption
        LoadImages.FlatStyle = FlatStyle.Flat
        LoadImages.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LoadImages.ForeColor = Color.Black
        LoadImages.Location = New Point(58, 19)
        LoadImages.Margin = New Padding(0)
        LoadImages.Name = "LoadImages"
        LoadImages.Size = New Size(61, 23)
        LoadImages.TabIndex = 1
        LoadImages.Text = "Files"
        LoadImages.UseVisualStyleBackColor = False
        ' 
        ' Label5
        ' 
        Label5.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Label5.AutoSize = True
        Label5.Font = New Font("Verdana", 6.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label5.ForeColor = Color.Black
        Label5.Location = New Point(3, 42)
        Label5.Margin = New Padding(0)
        Label5.Name = "Label5"
        Label5.Size = New Size(49, 12)
        Label5.TabIndex = 69
        Label5.Text = "Selected"
        ' 
        ' aLine
        ' 
        aLine.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        aLine.AutoSize = True
        aLine.FlatStyle = FlatStyle.Flat
        aLine.Font = New Font("Microsoft Sans Serif", 6.75F, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point, CByte(0))
        aLine.ForeColor = Color.Black
        aLine.Location = New Point(7, 38)
        aLine.Margin = New Padding(0)
        aLine.Name = "aLine"
        aLine.Size = New Size(182, 12)
        aLine.TabIndex = 122
        aLine.Text = "                                                           "
        aLine.TextAlign = ContentAlignment.BottomCenter
        ' 
        ' RemoveFileButton
        ' 
        RemoveFileButton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        RemoveFileButton.BackColor = SystemColors.Control
        RemoveFileButton.FlatAppearance.BorderColor = Color.DarkTurquoise
        RemoveFileButton.FlatAppearance.MouseDownBackColor = SystemColors.GradientActiveCaption
        RemoveFileButton.FlatAppearance.MouseOverBackColor = SystemColors.GradientInactiveCaption
        RemoveFileButton.FlatStyle = FlatStyle.Flat
        RemoveFileButton.Font = New Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        RemoveFileButton.ForeColor = Color.Red
        RemoveFileButton.Location = New Point(193, 54)
        RemoveFileButton.Margin = New Padding(0)
        RemoveFileButton.Name = "RemoveFileButton"
        RemoveFileButton.Size = New Size(25, 23)
        RemoveFileButton.TabIndex = 6
        RemoveFileButton.Text = "X"
        RemoveFileButton.UseVisualStyleBackColor = False
        ' 
        ' SelectCountMsg
        ' 
        SelectCountMsg.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        SelectCountMsg.BackColor = Color.SlateGray
        SelectCountMsg.Font = New Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        SelectCountMsg.ForeColor = Color.White
        SelectCountMsg.Location = New Point(7, 55)
        SelectCountMsg.Margin = New Padding(0)
        SelectCountMsg.Name = "SelectCountMsg"
        SelectCountMsg.ReadOnly = True
        SelectCountMsg.ShortcutsEnabled = False
        SelectCountMsg.Size = New Size(40, 21)
        SelectCountMsg.TabIndex = 66
        SelectCountMsg.TabStop = False
        SelectCountMsg.Text = "0"
        SelectCountMsg.TextAlign = HorizontalAlignment.Center
        ' 
        ' NoneButton
        ' 
        NoneButton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        NoneButton.BackColor = SystemColors.Control
        NoneButton.FlatAppearance.BorderColor = Color.DarkTurquoise
        NoneButton.FlatAppearance.MouseDownBackColor = SystemColors.GradientActiveCaption
        NoneButton.FlatAppearance.MouseOverBackColor = SystemColors.GradientInactiveCaption
        NoneButton.FlatStyle = FlatStyle.Flat
        NoneButton.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        NoneButton.ForeColor = Color.Black
        NoneButton.Location = New Point(51, 54)
        NoneButton.Name = "NoneButton"
        NoneButton.Size = New Size(45, 23)
        NoneButton.TabIndex = 4
        NoneButton.Text = "None"
        NoneButton.TextAlign = ContentAlignment.TopCenter
        NoneButton.UseVisualStyleBackColor = False
        ' 
        ' AppendFilesChk
        ' 
        AppendFilesChk.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        AppendFilesChk.AutoSize = True
        AppendFilesChk.BackColor = Color.Transparent
        AppendFilesChk.CheckAlign = ContentAlignment.BottomCenter
        AppendFilesChk.FlatStyle = FlatStyle.Flat
        AppendFilesChk.Font = New Font("Verdana", 6F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AppendFilesChk.ForeColor = Color.Black
        AppendFilesChk.Location = New Point(188, 15)
        AppendFilesChk.Margin = New Padding(0)
        AppendFilesChk.Name = "AppendFilesChk"
        AppendFilesChk.Size = New Size(36, 25)
        AppendFilesChk.TabIndex = 2
        AppendFilesChk.Text = "Collect"
        AppendFilesChk.TextAlign = ContentAlignment.TopCenter
        AppendFilesChk.UseVisualStyleBackColor = False
        ' 
        ' InvertButton
        ' 
        InvertButton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        InvertButton.BackColor = SystemColors.Control
        InvertButton.FlatAppearance.BorderColor = Color.DarkTurquoise
        InvertButton.FlatAppearance.MouseDownBackColor = SystemColors.GradientActiveCaption
        InvertButton.FlatAppearance.MouseOverBackColor = SystemColors.GradientInactiveCaption
        InvertButton.FlatStyle = FlatStyle.Flat
        InvertButton.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        InvertButton.ForeColor = Color.Black
        InvertButton.Location = New Point(95, 54)
        InvertButton.Name = "InvertButton"
        InvertButton.Size = New Size(45, 23)
        InvertButton.TabIndex = 119
        InvertButton.Text = "Flip"
        InvertButton.TextAlign = ContentAlignment.TopCenter
        InvertButton.UseVisualStyleBackColor = False
        ' 
        ' AllButton
        ' 
        AllButton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        AllButton.BackColor = SystemColors.Control
        AllButton.FlatAppearance.BorderColor = Color.DarkTurquoise
        AllButton.FlatAppearance.MouseDownBackColor = SystemColors.GradientActiveCaption
        AllButton.FlatAppearance.MouseOverBackColor = SystemColors.GradientInactiveCaption
        AllButton.FlatStyle = FlatStyle.Flat
        AllButton.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AllButton.ForeColor = Color.Black
        AllButton.Location = New Point(139, 54)
        AllButton.Margin = New Padding(0)
        AllButton.Name = "AllButton"
        AllButton.Size = New Size(45, 23)
        AllButton.TabIndex = 5
        AllButton.Text = "All"
        AllButton.TextAlign = ContentAlignment.TopCenter
        AllButton.UseVisualStyleBackColor = False
        ' 
        ' Label37
        ' 
        Label37.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Label37.AutoSize = True
        Label37.Font = New Font("Verdana", 6F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label37.ForeColor = Color.Black
        Label37.Location = New Point(186, 43)
        Label37.Margin = New Padding(0)
        Label37.Name = "Label37"
        Label37.Size = New Size(40, 10)
        Label37.TabIndex = 132
        Label37.Text = "Remove"
        Label37.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' FolderListOLV
        ' 
        FolderListOLV.AllColumns.Add(OlvColumn1)
        FolderListOLV.AllowDrop = True
        FolderListOLV.AlternateRowBackColor = Color.DimGray
        FolderListOLV.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        FolderListOLV.AutoArrange = False
        FolderListOLV.BackColor = Color.SlateGray
        FolderListOLV.BorderStyle = BorderStyle.FixedSingle
        FolderListOLV.CheckBoxes = True
        FolderListOLV.CheckedAspectName = "isSelected"
        FolderListOLV.Columns.AddRange(New ColumnHeader() {OlvColumn1})
        FolderListOLV.EmptyListMsg = "Press the Load button below to load files or drag and drop them into here. "
        FolderListOLV.EmptyListMsgFont = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FolderListOLV.Font = New Font("Verdana", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FolderListOLV.ForeColor = Color.White
        FolderListOLV.FullRowSelect = True
        FolderListOLV.HeaderStyle = ColumnHeaderStyle.None
        FolderListOLV.HeaderUsesThemes = False
        FolderListOLV.HideSelection = False
        FolderListOLV.IsSimpleDropSink = True
        FolderListOLV.LabelWrap = False
        FolderListOLV.Location = New Point(1, 22)
        FolderListOLV.Margin = New Padding(0)
        FolderListOLV.MinimumSize = New Size(225, 265)
        FolderListOLV.MultiSelect = False
        FolderListOLV.Name = "FolderListOLV"
        FolderListOLV.OverlayImage.Alignment = ContentAlignment.MiddleCenter
        FolderListOLV.OwnerDraw = True
        FolderListOLV.SelectedColumnTint = Color.FromArgb(CByte(15), CByte(192), CByte(192), CByte(192))
        FolderListOLV.ShowGroups = False
        FolderListOLV.ShowHeaderInAllViews = False
        FolderListOLV.ShowImagesOnSubItems = True
        FolderListOLV.ShowSortIndicators = False
        FolderListOLV.Size = New Size(228, 346)
        FolderListOLV.SortGroupItemsByPrimaryColumn = False
        FolderListOLV.TabIndex = 74
        FolderListOLV.UseCompatibleStateImageBehavior = False
        FolderListOLV.UseOverlays = False
        FolderListOLV.UseSubItemCheckBoxes = True
        FolderListOLV.UseTranslucentSelection = True
        FolderListOLV.View = View.Details
        FolderListOLV.Visible = False
        ' 
        ' OlvColumn1
        ' 
        OlvColumn1.AspectName = "loadedFolder"
        OlvColumn1.AutoCompleteEditor = False
        OlvColumn1.AutoCompleteEditorMode = AutoCompleteMode.None
        OlvColumn1.CellPadding = Nothing
        OlvColumn1.FillsFreeSpace = True
        OlvColumn1.Groupable = False
        OlvColumn1.Hideable = False
        OlvColumn1.IsEditable = False
        OlvColumn1.MinimumWidth = 180
        OlvColumn1.Searchable = False
        OlvColumn1.ShowTextInHeader = False
        OlvColumn1.Sortable = False
        OlvColumn1.Text = ""
        OlvColumn1.Width = 200
        ' 
        ' ProgressPanel
        ' 
        ProgressPanel.Anchor = AnchorStyles.None
        ProgressPanel.BackColor = Color.Gainsboro
        ProgressPanel.Controls.Add(MsgTextBox)
        ProgressPanel.Controls.Add(LoadProgressBar)
        ProgressPanel.ForeColor = Color.Black
        ProgressPanel.Location = New Point(140, 3)
        ProgressPanel.Margin = New Padding(0)
        ProgressPanel.Name = "ProgressPanel"
        ProgressPanel.Size = New Size(215, 17)
        ProgressPanel.TabIndex = 132
        ProgressPanel.Visible = False
        ' 
        ' MsgTextBox
        ' 
        MsgTextBox.Anchor = AnchorStyles.None
        MsgTextBox.BackColor = Color.Transparent
        MsgTextBox.Font = New Font("Verdana", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        MsgTextBox.ForeColor = Color.Black
        MsgTextBox.ImageAlign = ContentAlignment.TopCenter
        MsgTextBox.Location = New Point(1, 1)
        MsgTextBox.Margin = New Padding(0)
        MsgTextBox.Name = "MsgTextBox"
        MsgTextBox.Size = New Size(211, 15)
        MsgTextBox.TabIndex = 128
        MsgTextBox.Text = "Scanning header. Please wait..."
        MsgTextBox.TextAlign = ContentAlignment.TopCenter
        ' 
        ' LoadProgressBar
        ' 
        LoadProgressBar.Anchor = AnchorStyles.Left Or AnchorStyles.Right
        LoadProgressBar.BackColor = Color.SpringGreen
        LoadProgressBar.Enabled = False
        LoadProgressBar.ForeColor = Color.Gold
        LoadProgressBar.Location = New Point(0, 1)
        LoadProgressBar.Margin = New Padding(0)
        LoadProgressBar.MarqueeAnimationSpeed = 50
        LoadProgressBar.Minimum = 1
        LoadProgressBar.Name = "LoadProgressBar"
        LoadProgressBar.Size = New Size(215, 15)
        LoadProgressBar.Style = ProgressBarStyle.Marquee
        LoadProgressBar.TabIndex = 33
        LoadProgressBar.Value = 1
        ' 
        ' MessageTextBox
        ' 
        MessageTextBox.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        MessageTextBox.BackColor = SystemColors.Control
        MessageTextBox.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        MessageTextBox.ForeColor = Color.Black
        MessageTextBox.Location = New Point(0, 419)
        MessageTextBox.Margin = New Padding(0, 2, 0, 0)
        MessageTextBox.Name = "MessageTextBox"
        MessageTextBox.ReadOnly = True
        MessageTextBox.ShortcutsEnabled = False
        MessageTextBox.Size = New Size(656, 20)
        MessageTextBox.TabIndex = 66
        MessageTextBox.TabStop = False
        MessageTextBox.TextAlign = HorizontalAlignment.Center
        ' 
        ' ViewTab
        ' 
        ViewTab.Alignment = TabAlignment.Bottom
        ViewTab.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ViewTab.Controls.Add(HeaderTab)
        ViewTab.Controls.Add(ViewUpdatesTab)
        ViewTab.Controls.Add(RunStatsTab)
        ViewTab.Controls.Add(ExplorerTab)
        ViewTab.Font = New Font("Verdana", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ViewTab.HotTrack = True
        ViewTab.ItemSize = New Size(93, 17)
        ViewTab.Location = New Point(0, 0)
        ViewTab.Margin = New Padding(0)
        ViewTab.MinimumSize = New Size(634, 0)
        ViewTab.Name = "ViewTab"
        ViewTab.Padding = New Point(0, 0)
        ViewTab.SelectedIndex = 0
        ViewTab.ShowToolTips = True
        ViewTab.Size = New Size(646, 418)
        ViewTab.TabIndex = 3
        ' 
        ' HeaderTab
        ' 
        HeaderTab.BackColor = Color.LightSteelBlue
        HeaderTab.BorderStyle = BorderStyle.Fixed3D
        HeaderTab.Controls.Add(HeaderValsOLV1)
        HeaderTab.Controls.Add(KeywordSearchPanel)
        HeaderTab.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HeaderTab.Location = New Point(4, 4)
        HeaderTab.Margin = New Padding(0)
        HeaderTab.Name = "HeaderTab"
        HeaderTab.Size = New Size(638, 393)
        HeaderTab.TabIndex = 0
        HeaderTab.Text = "Header Entries (0)"
        HeaderTab.ToolTipText = "The FITS header of a selected file. Entries can be selected for update."
        ' 
        ' HeaderValsOLV1
        ' 
        HeaderValsOLV1.Alignment = ListViewAlignment.Default
        HeaderValsOLV1.AllColumns.Add(isEditable)
        HeaderValsOLV1.AllColumns.Add(Keyword)
        HeaderValsOLV1.AllColumns.Add(fullValue)
        HeaderValsOLV1.AllColumns.Add(hValue)
        HeaderValsOLV1.AllColumns.Add(Comment)
        HeaderValsOLV1.AlternateRowBackColor = Color.LightSlateGray
        HeaderValsOLV1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom
        HeaderValsOLV1.AutoArrange = False
        HeaderValsOLV1.BackColor = Color.SlateGray
        HeaderValsOLV1.BorderStyle = BorderStyle.None
        HeaderValsOLV1.Columns.AddRange(New ColumnHeader() {isEditable, Keyword, fullValue})
        HeaderValsOLV1.Cursor = Cursors.Default
        HeaderValsOLV1.EmptyListMsg = "Selected file header is displayed here. Click an entry to Edit below."
        HeaderValsOLV1.EmptyListMsgFont = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        HeaderValsOLV1.Font = New Font("Lucida Console", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        HeaderValsOLV1.ForeColor = Color.White
        HeaderValsOLV1.FullRowSelect = True
        HeaderValsOLV1.HasCollapsibleGroups = False
        HeaderValsOLV1.HeaderMaximumHeight = 12
        HeaderValsOLV1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        HeaderValsOLV1.HeaderUsesThemes = False
        HeaderValsOLV1.HideSelection = False
        HeaderValsOLV1.HighlightBackgroundColor = Color.LightBlue
        HeaderValsOLV1.HighlightForegroundColor = SystemColors.InfoText
        HeaderValsOLV1.IsSearchOnSortColumn = False
        HeaderValsOLV1.LabelWrap = False
        HeaderValsOLV1.Location = New Point(4, 0)
        HeaderValsOLV1.Margin = New Padding(0)
        HeaderValsOLV1.MultiSelect = False
        HeaderValsOLV1.Name = "HeaderValsOLV1"
        HeaderValsOLV1.OverlayText.Alignment = ContentAlignment.TopCenter
        HeaderValsOLV1.OverlayText.Text = ""
        HeaderValsOLV1.OwnerDraw = True
        HeaderValsOLV1.RowHeight = 18
        HeaderValsOLV1.SelectAllOnControlA = False
        HeaderValsOLV1.SelectColumnsMenuStaysOpen = False
        HeaderValsOLV1.SelectColumnsOnRightClick = False
        HeaderValsOLV1.SelectColumnsOnRightClickBehaviour = BrightIdeasSoftware.ObjectListView.ColumnSelectBehaviour.None
        HeaderValsOLV1.SelectedColumnTint = Color.FromArgb(CByte(15), CByte(175), CByte(238), CByte(238))
        HeaderValsOLV1.ShowFilterMenuOnRightClick = False
        HeaderValsOLV1.ShowGroups = False
        HeaderValsOLV1.ShowSortIndicators = False
        HeaderValsOLV1.Size = New Size(624, 277)
        HeaderValsOLV1.SortGroupItemsByPrimaryColumn = False
        HeaderValsOLV1.TabIndex = 31
        HeaderValsOLV1.UnfocusedHighlightBackgroundColor = Color.Silver
        HeaderValsOLV1.UnfocusedHighlightForegroundColor = Color.Black
        HeaderValsOLV1.UseAlternatingBackColors = True
        HeaderValsOLV1.UseCellFormatEvents = True
        HeaderValsOLV1.UseCompatibleStateImageBehavior = False
        HeaderValsOLV1.UseExplorerTheme = True
        HeaderValsOLV1.UseOverlays = False
        HeaderValsOLV1.UseTranslucentSelection = True
        HeaderValsOLV1.View = View.Details
        ' 
        ' isEditable
        ' 
        isEditable.AspectName = ""
        isEditable.AutoCompleteEditor = False
        isEditable.AutoCompleteEditorMode = AutoCompleteMode.None
        isEditable.CellPadding = Nothing
        isEditable.CheckBoxes = True
        isEditable.Groupable = False
        isEditable.HeaderImageKey = "(none)"
        isEditable.HeaderTextAlign = HorizontalAlignment.Center
        isEditable.Hideable = False
        isEditable.ImageAspectName = ""
        isEditable.IsEditable = False
        isEditable.MaximumWidth = 20
        isEditable.MinimumWidth = 20
        isEditable.Searchable = False
        isEditable.Sortable = False
        isEditable.Text = "?"
        isEditable.TextAlign = HorizontalAlignment.Center
        isEditable.ToolTipText = "Ticked values can be edited"
        isEditable.Width = 20
        ' 
        ' Keyword
        ' 
        Keyword.AspectName = "KeyWord"
        Keyword.AutoCompleteEditor = False
        Keyword.AutoCompleteEditorMode = AutoCompleteMode.None
        Keyword.CellPadding = Nothing
        Keyword.Groupable = False
        Keyword.Hideable = False
        Keyword.ImageAspectName = ""
        Keyword.IsEditable = False
        Keyword.MaximumWidth = 65
        Keyword.MinimumWidth = 65
        Keyword.Sortable = False
        Keyword.Text = "Keyword"
        Keyword.ToolTipText = "Keywords cannot be edited, but can be inserted and deleted."
        Keyword.UseFiltering = False
        Keyword.Width = 65
        ' 
        ' fullValue
        ' 
        fullValue.AspectName = "fullValue"
        fullValue.AutoCompleteEditor = False
        fullValue.AutoCompleteEditorMode = AutoCompleteMode.None
        fullValue.CellPadding = Nothing
        fullValue.Groupable = False
        fullValue.Hideable = False
        fullValue.IsEditable = False
        fullValue.MaximumWidth = 512
        fullValue.MinimumWidth = 512
        fullValue.Searchable = False
        fullValue.Sortable = False
        fullValue.Text = "Value                 Comment"
        fullValue.ToolTipText = "Keyword Data and Comments"
        fullValue.UseFiltering = False
        fullValue.Width = 512
        ' 
        ' hValue
        ' 
        hValue.AspectName = "hValue"
        hValue.AutoCompleteEditor = False
        hValue.AutoCompleteEditorMode = AutoCompleteMode.None
        hValue.CellPadding = Nothing
        hValue.DisplayIndex = 3
        hValue.Groupable = False
        hValue.IsEditable = False
        hValue.IsVisible = False
        hValue.MaximumWidth = 0
        hValue.MinimumWidth = 0
        hValue.Searchable = False
        hValue.ShowTextInHeader = False
        hValue.Sortable = False
        hValue.Text = "Value"
        hValue.ToolTipText = "Double-click to Edit in the editor"
        hValue.UseFiltering = False
        hValue.Width = 0
        ' 
        ' Comment
        ' 
        Comment.AspectName = "Comment"
        Comment.AutoCompleteEditor = False
        Comment.AutoCompleteEditorMode = AutoCompleteMode.None
        Comment.CellPadding = Nothing
        Comment.DisplayIndex = 4
        Comment.Groupable = False
        Comment.IsEditable = False
        Comment.IsVisible = False
        Comment.MaximumWidth = 360
        Comment.MinimumWidth = 0
        Comment.Searchable = False
        Comment.ShowTextInHeader = False
        Comment.Sortable = False
        Comment.Text = "Comment"
        Comment.ToolTipText = "Comments can be edited individually for non-string data types"
        Comment.UseFiltering = False
        Comment.Width = 0
        ' 
        ' KeywordSearchPanel
        ' 
        KeywordSearchPanel.Anchor = AnchorStyles.Bottom
        KeywordSearchPanel.AutoSizeMode = AutoSizeMode.GrowAndShrink
        KeywordSearchPanel.BackColor = Color.LightSteelBlue
        KeywordSearchPanel.Controls.Add(NewKeywordPropertyCombo)
        KeywordSearchPanel.Controls.Add(STOLCB)
        KeywordSearchPanel.Controls.Add(NewLibKeywordCombo)
        KeywordSearchPanel.Controls.Add(PictureBox8)
        KeywordSearchPanel.Controls.Add(EditPanel)
        KeywordSearchPanel.Controls.Add(PropertyLibTitle)
        KeywordSearchPanel.Controls.Add(KeyWorldLibTitle)
        KeywordSearchPanel.Controls.Add(NotMatchingLight)
        KeywordSearchPanel.Controls.Add(AliasMatchingLight)
        KeywordSearchPanel.Controls.Add(MatchingLight)
        KeywordSearchPanel.Controls.Add(HeaderNoMatchLight)
        KeywordSearchPanel.Controls.Add(HeaderMatchLight)
        KeywordSearchPanel.Controls.Add(HeaderAliasLight)
        KeywordSearchPanel.ForeColor = Color.Black
        KeywordSearchPanel.Location = New Point(4, 277)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
