Partial Class MessageEditor
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageEditor))
        Dim DetailWindowItem1 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem
        Dim DetailWindowItem2 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem
        Dim DetailWindowItem3 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem
        Dim DetailWindowItem4 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem
        Dim DetailWindowItem5 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem
        Dim DetailWindowItem6 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Dim ListPopulationSettings2 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Dim ListPopulationSettings3 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Dim BusinessObjectTranslationItem1 As MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem = New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem
        Dim BusinessObjectTranslationItem2 As MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem = New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem
        Dim ListViewPopulationSettings1 As MicroFour.StrataFrame.UI.ListViewPopulationSettings = New MicroFour.StrataFrame.UI.ListViewPopulationSettings
        Dim ListViewPopulationColumn1 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn2 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn3 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn4 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn5 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Me.ThemedSplitContainer1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedSplitContainer
        Me.tvMessages = New System.Windows.Forms.TreeView
        Me.cmTree = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedContextMenuStrip(Me.components)
        Me.cmiAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiRename = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiCopyToLanguage = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiCopyAllMissingToLanguage = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiCopyKeyName = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiMoveToProject = New System.Windows.Forms.ToolStripMenuItem
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.tdCount = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedDetailWindow
        Me.pmEditor = New MicroFour.StrataFrame.UI.Windows.Forms.PanelManager
        Me.PageTextValue = New MicroFour.StrataFrame.UI.Windows.Forms.PanelManagerPage
        Me.ThemedGroupBox6 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.txtData = New SFMessaging.LocalizationTextbox
        Me.MessageItems = New SFMessaging.MessageItemsBO(Me.components)
        Me.ThemedGroupBox5 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.cboTextValueCategory = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.cboLanguageText = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.Label17 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label18 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Textbox1 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label19 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.PageItemEditor = New MicroFour.StrataFrame.UI.Windows.Forms.PanelManagerPage
        Me.ThemedGroupBox4 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.lnkTestMessage = New MicroFour.StrataFrame.UI.Windows.Forms.LinkLabel
        Me.txtTimeout = New MicroFour.StrataFrame.UI.Windows.Forms.NumericUpDown
        Me.Label14 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.txtCaptions = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label13 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.cboHeight = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.cboWidth = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.Label11 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label12 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.cboIcon = New SFMessaging.MessageIconCombo(Me.components)
        Me.cboSound = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.cboFunction = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.Label8 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label9 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label10 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.ThemedGroupBox2 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.txtMessage = New SFMessaging.LocalizationRichTextEditor
        Me.RichTextToolStrip1 = New MicroFour.StrataFrame.UI.Windows.Forms.RichTextToolStrip
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.ThemedGroupBox3 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.cboCategory = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.Label7 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.txtEventID = New MicroFour.StrataFrame.UI.Windows.Forms.NumericUpDown
        Me.cboTitle = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.cmdGenerate = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.Label5 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.cboLanguage = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.txtKey = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label6 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.PageProjectSettings = New MicroFour.StrataFrame.UI.Windows.Forms.PanelManagerPage
        Me.ProjectSettingsControl1 = New SFMessaging.ProjectSettingsControl
        Me.PageLoading = New MicroFour.StrataFrame.UI.Windows.Forms.PanelManagerPage
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label15 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.PageNotSelected = New MicroFour.StrataFrame.UI.Windows.Forms.PanelManagerPage
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.MessagingSearch = New SFMessaging.MessagingSearchBO(Me.components)
        Me.MessageProjects = New SFMessaging.MessageProjectsBO(Me.components)
        Me.MessageLanguages = New SFMessaging.MessageLanguagesBO(Me.components)
        Me.ThemedToolStrip1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedToolStrip
        Me.cmdSearchArea = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdPackage = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdReload = New System.Windows.Forms.ToolStripButton
        Me.cmdOpenOutput = New System.Windows.Forms.ToolStripButton
        Me.SepItemActions = New System.Windows.Forms.ToolStripSeparator
        Me.Item_Save = New System.Windows.Forms.ToolStripButton
        Me.Item_Undo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdHeader = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.MyWaitWindow = New MicroFour.StrataFrame.Messaging.WaitWindow(Me.components)
        Me.cmdTestValues = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedContextMenuStrip(Me.components)
        Me.cmi_Test_Character = New System.Windows.Forms.ToolStripMenuItem
        Me.cmi_Test_Numeric = New System.Windows.Forms.ToolStripMenuItem
        Me.spToolsBottom = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedSplitContainer
        Me.pmTools = New MicroFour.StrataFrame.UI.Windows.Forms.PanelManager
        Me.PageSearchArea = New MicroFour.StrataFrame.UI.Windows.Forms.PanelManagerPage
        Me.lstSearchResults = New MicroFour.StrataFrame.UI.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ssSearch = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedStatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblKeyCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsSearch = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.txtSearchText = New System.Windows.Forms.ToolStripTextBox
        Me.cmdFind = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdSearchOptions = New System.Windows.Forms.ToolStripDropDownButton
        Me.mi_Search_KeyNames = New System.Windows.Forms.ToolStripMenuItem
        Me.mi_Search_MessageTitles = New System.Windows.Forms.ToolStripMenuItem
        Me.mi_Search_TextAreas = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mi_Search_Messages = New System.Windows.Forms.ToolStripMenuItem
        Me.mi_Search_TextValues = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.mi_Search_Languages = New System.Windows.Forms.ToolStripMenuItem
        Me.mi_Languages_AllLanguages = New System.Windows.Forms.ToolStripMenuItem
        Me.MyRegistry = New MicroFour.StrataFrame.Win32.RegistryRepository(Me.components)
        Me.bwLoad = New System.ComponentModel.BackgroundWorker
        Me.tmStart = New System.Windows.Forms.Timer(Me.components)
        Me.rapidSpellAsYouType1 = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
        Me.ThemedSplitContainer1.Panel1.SuspendLayout()
        Me.ThemedSplitContainer1.Panel2.SuspendLayout()
        Me.ThemedSplitContainer1.SuspendLayout()
        Me.cmTree.SuspendLayout()
        CType(Me.pmEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pmEditor.SuspendLayout()
        Me.PageTextValue.SuspendLayout()
        CType(Me.ThemedGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox6.SuspendLayout()
        CType(Me.ThemedGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox5.SuspendLayout()
        Me.PageItemEditor.SuspendLayout()
        CType(Me.ThemedGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox4.SuspendLayout()
        CType(Me.txtTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThemedGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox2.SuspendLayout()
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox1.SuspendLayout()
        CType(Me.ThemedGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox3.SuspendLayout()
        CType(Me.txtEventID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PageProjectSettings.SuspendLayout()
        CType(Me.ProjectSettingsControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PageLoading.SuspendLayout()
        Me.PageNotSelected.SuspendLayout()
        Me.ThemedToolStrip1.SuspendLayout()
        Me.cmdTestValues.SuspendLayout()
        Me.spToolsBottom.Panel1.SuspendLayout()
        Me.spToolsBottom.Panel2.SuspendLayout()
        Me.spToolsBottom.SuspendLayout()
        CType(Me.pmTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pmTools.SuspendLayout()
        Me.PageSearchArea.SuspendLayout()
        Me.ssSearch.SuspendLayout()
        Me.tsSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'ThemedSplitContainer1
        '
        Me.ThemedSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedSplitContainer1.DrawFlat = True
        Me.ThemedSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ThemedSplitContainer1.Name = "ThemedSplitContainer1"
        '
        'ThemedSplitContainer1.Panel1
        '
        Me.ThemedSplitContainer1.Panel1.Controls.Add(Me.tvMessages)
        Me.ThemedSplitContainer1.Panel1.Controls.Add(Me.tdCount)
        '
        'ThemedSplitContainer1.Panel2
        '
        Me.ThemedSplitContainer1.Panel2.Controls.Add(Me.pmEditor)
        Me.ThemedSplitContainer1.Size = New System.Drawing.Size(901, 339)
        Me.ThemedSplitContainer1.SplitterDistance = 265
        Me.ThemedSplitContainer1.TabIndex = 1
        Me.ThemedSplitContainer1.TickMarks = False
        '
        'tvMessages
        '
        Me.tvMessages.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvMessages.ContextMenuStrip = Me.cmTree
        Me.tvMessages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvMessages.FullRowSelect = True
        Me.tvMessages.HideSelection = False
        Me.tvMessages.ImageIndex = 0
        Me.tvMessages.ImageList = Me.imgList
        Me.tvMessages.ItemHeight = 20
        Me.tvMessages.Location = New System.Drawing.Point(0, 0)
        Me.tvMessages.Name = "tvMessages"
        Me.tvMessages.SelectedImageIndex = 0
        Me.tvMessages.Size = New System.Drawing.Size(265, 222)
        Me.tvMessages.TabIndex = 0
        '
        'cmTree
        '
        Me.cmTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiAdd, Me.cmiDelete, Me.ToolStripSeparator3, Me.cmiRename, Me.ToolStripMenuItem2, Me.cmiCopy, Me.cmiCopyToLanguage, Me.cmiCopyAllMissingToLanguage, Me.cmiCopyKeyName, Me.ToolStripMenuItem1, Me.cmiMoveToProject})
        Me.cmTree.Name = "cmTree"
        Me.cmTree.Size = New System.Drawing.Size(208, 198)
        '
        'cmiAdd
        '
        Me.cmiAdd.Image = CType(resources.GetObject("cmiAdd.Image"), System.Drawing.Image)
        Me.cmiAdd.Name = "cmiAdd"
        Me.cmiAdd.Size = New System.Drawing.Size(207, 22)
        Me.cmiAdd.Text = "&New Entry..."
        '
        'cmiDelete
        '
        Me.cmiDelete.Image = CType(resources.GetObject("cmiDelete.Image"), System.Drawing.Image)
        Me.cmiDelete.Name = "cmiDelete"
        Me.cmiDelete.Size = New System.Drawing.Size(207, 22)
        Me.cmiDelete.Text = "&Delete"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(204, 6)
        '
        'cmiRename
        '
        Me.cmiRename.Image = CType(resources.GetObject("cmiRename.Image"), System.Drawing.Image)
        Me.cmiRename.Name = "cmiRename"
        Me.cmiRename.Size = New System.Drawing.Size(207, 22)
        Me.cmiRename.Text = "Rename"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(204, 6)
        '
        'cmiCopy
        '
        Me.cmiCopy.Image = CType(resources.GetObject("cmiCopy.Image"), System.Drawing.Image)
        Me.cmiCopy.Name = "cmiCopy"
        Me.cmiCopy.Size = New System.Drawing.Size(207, 22)
        Me.cmiCopy.Text = "&Copy"
        '
        'cmiCopyToLanguage
        '
        Me.cmiCopyToLanguage.Name = "cmiCopyToLanguage"
        Me.cmiCopyToLanguage.Size = New System.Drawing.Size(207, 22)
        Me.cmiCopyToLanguage.Text = "Copy To"
        '
        'cmiCopyAllMissingToLanguage
        '
        Me.cmiCopyAllMissingToLanguage.Name = "cmiCopyAllMissingToLanguage"
        Me.cmiCopyAllMissingToLanguage.Size = New System.Drawing.Size(207, 22)
        Me.cmiCopyAllMissingToLanguage.Text = "Copy All Missing Keys To"
        '
        'cmiCopyKeyName
        '
        Me.cmiCopyKeyName.Name = "cmiCopyKeyName"
        Me.cmiCopyKeyName.Size = New System.Drawing.Size(207, 22)
        Me.cmiCopyKeyName.Text = "Copy &Key to Clipboard"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(204, 6)
        '
        'cmiMoveToProject
        '
        Me.cmiMoveToProject.Image = CType(resources.GetObject("cmiMoveToProject.Image"), System.Drawing.Image)
        Me.cmiMoveToProject.Name = "cmiMoveToProject"
        Me.cmiMoveToProject.Size = New System.Drawing.Size(207, 22)
        Me.cmiMoveToProject.Text = "Move To..."
        '
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'tdCount
        '
        Me.tdCount.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tdCount.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DetailWindowItem1.Description = "Unique Messages:"
        DetailWindowItem1.DescriptionShadow = False
        DetailWindowItem1.Name = "UniqueMessages"
        DetailWindowItem1.Value = "0"
        DetailWindowItem1.ValueTextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        DetailWindowItem2.Description = "Total Messages:"
        DetailWindowItem2.DescriptionShadow = False
        DetailWindowItem2.Name = "TotalMessages"
        DetailWindowItem2.Value = "0"
        DetailWindowItem2.ValueTextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        DetailWindowItem3.Description = "Unique Text Values:"
        DetailWindowItem3.DescriptionShadow = False
        DetailWindowItem3.Name = "UniqueTextValues"
        DetailWindowItem3.Value = "0"
        DetailWindowItem3.ValueTextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        DetailWindowItem4.Description = "Total Text Values:"
        DetailWindowItem4.DescriptionShadow = False
        DetailWindowItem4.Name = "TotalTextValues"
        DetailWindowItem4.Value = "0"
        DetailWindowItem4.ValueTextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        DetailWindowItem5.Description = "Unique Keys:"
        DetailWindowItem5.DescriptionShadow = False
        DetailWindowItem5.Name = "UniqueKeys"
        DetailWindowItem5.Value = "0"
        DetailWindowItem5.ValueTextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        DetailWindowItem6.Description = "Total Keys:"
        DetailWindowItem6.DescriptionShadow = False
        DetailWindowItem6.Name = "TotalKeys"
        DetailWindowItem6.Value = "0"
        DetailWindowItem6.ValueBold = True
        DetailWindowItem6.ValueTextAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.tdCount.Items.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem() {DetailWindowItem1, DetailWindowItem2, DetailWindowItem3, DetailWindowItem4, DetailWindowItem5, DetailWindowItem6})
        Me.tdCount.Location = New System.Drawing.Point(0, 222)
        Me.tdCount.Name = "tdCount"
        Me.tdCount.ParentContainer = Me
        Me.tdCount.Size = New System.Drawing.Size(265, 117)
        Me.tdCount.TabIndex = 1
        Me.tdCount.Text = "ThemedDetailWindow1"
        Me.tdCount.UseAlternateThemeColors = True
        '
        'pmEditor
        '
        Me.pmEditor.Controls.Add(Me.PageTextValue)
        Me.pmEditor.Controls.Add(Me.PageItemEditor)
        Me.pmEditor.Controls.Add(Me.PageProjectSettings)
        Me.pmEditor.Controls.Add(Me.PageLoading)
        Me.pmEditor.Controls.Add(Me.PageNotSelected)
        Me.pmEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pmEditor.Location = New System.Drawing.Point(0, 0)
        Me.pmEditor.Name = "pmEditor"
        Me.pmEditor.PageCollection.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.PanelManagerPage() {Me.PageNotSelected, Me.PageLoading, Me.PageProjectSettings, Me.PageTextValue, Me.PageItemEditor})
        Me.pmEditor.ParentContainer = Me
        Me.pmEditor.ShowPageNumbersInDesigner = True
        Me.pmEditor.Size = New System.Drawing.Size(632, 339)
        Me.pmEditor.TabIndex = 0
        '
        'PageTextValue
        '
        Me.PageTextValue.Controls.Add(Me.ThemedGroupBox6)
        Me.PageTextValue.Controls.Add(Me.ThemedGroupBox5)
        Me.PageTextValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageTextValue.Location = New System.Drawing.Point(0, 0)
        Me.PageTextValue.Name = "PageTextValue"
        Me.PageTextValue.PageDescription = "Text Value Editor"
        Me.PageTextValue.RenderAsSolidBackground = True
        Me.PageTextValue.Size = New System.Drawing.Size(632, 339)
        Me.PageTextValue.TabIndex = 0
        '
        'ThemedGroupBox6
        '
        Me.ThemedGroupBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThemedGroupBox6.Controls.Add(Me.txtData)
        Me.ThemedGroupBox6.FillBody = False
        Me.ThemedGroupBox6.Location = New System.Drawing.Point(14, 94)
        Me.ThemedGroupBox6.Name = "ThemedGroupBox6"
        Me.ThemedGroupBox6.ParentContainer = Me
        Me.ThemedGroupBox6.Size = New System.Drawing.Size(604, 233)
        Me.ThemedGroupBox6.TabIndex = 1
        Me.ThemedGroupBox6.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.MatchTheme
        Me.ThemedGroupBox6.Title = "Text Value"
        Me.ThemedGroupBox6.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.SeparatorAccent
        Me.ThemedGroupBox6.TransparentBackground = False
        '
        'txtData
        '
        Me.txtData.BindingEditable = True
        Me.txtData.BindingField = "msg_text"
        Me.txtData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtData.BusinessObject = Me.MessageItems
        Me.txtData.BusinessObjectEvaluated = True
        Me.txtData.ContextMenuDefault = Nothing
        Me.txtData.ContextMenuStripDefault = Nothing
        Me.txtData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtData.GetFocusOnContextMenu = False
        Me.txtData.Location = New System.Drawing.Point(2, 16)
        Me.txtData.Multiline = True
        Me.txtData.Name = "txtData"
        Me.txtData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtData.ShowCutCopyPasteContextMenu = False
        Me.txtData.Size = New System.Drawing.Size(600, 215)
        Me.txtData.TabIndex = 0
        Me.txtData.UnderlineYOffset = 0
        '
        'MessageItems
        '
        Me.MessageItems.ManageUIReadOnlyState = False
        Me.MessageItems.ParentContainer = Me
        Me.MessageItems.SynchronizingObject = Me
        Me.MessageItems.UpdateConcurrencyType = MicroFour.StrataFrame.Data.ConcurrencyTypeOptions.None
        '
        'ThemedGroupBox5
        '
        Me.ThemedGroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThemedGroupBox5.Controls.Add(Me.cboTextValueCategory)
        Me.ThemedGroupBox5.Controls.Add(Me.cboLanguageText)
        Me.ThemedGroupBox5.Controls.Add(Me.Label17)
        Me.ThemedGroupBox5.Controls.Add(Me.Label18)
        Me.ThemedGroupBox5.Controls.Add(Me.Textbox1)
        Me.ThemedGroupBox5.Controls.Add(Me.Label19)
        Me.ThemedGroupBox5.FillBody = False
        Me.ThemedGroupBox5.Location = New System.Drawing.Point(14, 9)
        Me.ThemedGroupBox5.Name = "ThemedGroupBox5"
        Me.ThemedGroupBox5.ParentContainer = Me
        Me.ThemedGroupBox5.Size = New System.Drawing.Size(604, 79)
        Me.ThemedGroupBox5.TabIndex = 0
        Me.ThemedGroupBox5.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.MatchTheme
        Me.ThemedGroupBox5.Title = "General"
        Me.ThemedGroupBox5.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.SeparatorAccent
        Me.ThemedGroupBox5.TransparentBackground = False
        '
        'cboTextValueCategory
        '
        Me.cboTextValueCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTextValueCategory.BindingField = "msg_title"
        Me.cboTextValueCategory.BindingProperty = "Text"
        Me.cboTextValueCategory.BusinessObject = Me.MessageItems
        Me.cboTextValueCategory.BusinessObjectEvaluated = True
        Me.cboTextValueCategory.FormattingEnabled = True
        Me.cboTextValueCategory.Location = New System.Drawing.Point(78, 46)
        Me.cboTextValueCategory.MaxDropDownItems = 15
        Me.cboTextValueCategory.Name = "cboTextValueCategory"
        Me.cboTextValueCategory.ParentContainer = Me
        ListPopulationSettings1.BusinessObjectType = "SFMessaging.MessageItemsBO"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"msg_title"})
        ListPopulationSettings1.DropDownFormatString = ""
        ListPopulationSettings1.FormatString = "{0}"
        ListPopulationSettings1.MethodToExecute = "FillDistinctApplicationTitles;System.Int32,MicroFour.StrataFrame.Messaging.Message" & _
            "ItemType"
        ListPopulationSettings1.ValueMember = "msg_title"
        Me.cboTextValueCategory.PopulationDataSourceSettings = ListPopulationSettings1
        Me.cboTextValueCategory.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.UsingBOMethod
        Me.cboTextValueCategory.Size = New System.Drawing.Size(510, 21)
        Me.cboTextValueCategory.TabIndex = 5
        '
        'cboLanguageText
        '
        Me.cboLanguageText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLanguageText.BindingField = "msg_language"
        Me.cboLanguageText.BusinessObject = Me.MessageItems
        Me.cboLanguageText.BusinessObjectEvaluated = True
        Me.cboLanguageText.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguageText.FormattingEnabled = True
        Me.cboLanguageText.Location = New System.Drawing.Point(380, 19)
        Me.cboLanguageText.Name = "cboLanguageText"
        Me.cboLanguageText.ParentContainer = Me
        Me.cboLanguageText.Size = New System.Drawing.Size(208, 21)
        Me.cboLanguageText.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.IgnoreManageReadOnlyState = True
        Me.Label17.Location = New System.Drawing.Point(288, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.ParentContainer = Me
        Me.Label17.Size = New System.Drawing.Size(86, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Language:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.IgnoreManageReadOnlyState = True
        Me.Label18.Location = New System.Drawing.Point(5, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.ParentContainer = Me
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Category:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Textbox1
        '
        Me.Textbox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Textbox1.BindingEditable = True
        Me.Textbox1.BindingField = "msg_key"
        Me.Textbox1.BusinessObject = Me.MessageItems
        Me.Textbox1.BusinessObjectEvaluated = True
        Me.Textbox1.Location = New System.Drawing.Point(78, 20)
        Me.Textbox1.Name = "Textbox1"
        Me.Textbox1.Size = New System.Drawing.Size(200, 20)
        Me.Textbox1.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.IgnoreManageReadOnlyState = True
        Me.Label19.Location = New System.Drawing.Point(7, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.ParentContainer = Me
        Me.Label19.Size = New System.Drawing.Size(65, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Key:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PageItemEditor
        '
        Me.PageItemEditor.Controls.Add(Me.ThemedGroupBox4)
        Me.PageItemEditor.Controls.Add(Me.ThemedGroupBox2)
        Me.PageItemEditor.Controls.Add(Me.ThemedGroupBox1)
        Me.PageItemEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageItemEditor.Location = New System.Drawing.Point(0, 0)
        Me.PageItemEditor.Name = "PageItemEditor"
        Me.PageItemEditor.PageDescription = "Item Editor"
        Me.PageItemEditor.RenderAsSolidBackground = True
        Me.PageItemEditor.Size = New System.Drawing.Size(632, 339)
        Me.PageItemEditor.TabIndex = 0
        '
        'ThemedGroupBox4
        '
        Me.ThemedGroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThemedGroupBox4.Controls.Add(Me.lnkTestMessage)
        Me.ThemedGroupBox4.Controls.Add(Me.txtTimeout)
        Me.ThemedGroupBox4.Controls.Add(Me.Label14)
        Me.ThemedGroupBox4.Controls.Add(Me.txtCaptions)
        Me.ThemedGroupBox4.Controls.Add(Me.Label13)
        Me.ThemedGroupBox4.Controls.Add(Me.cboHeight)
        Me.ThemedGroupBox4.Controls.Add(Me.cboWidth)
        Me.ThemedGroupBox4.Controls.Add(Me.Label11)
        Me.ThemedGroupBox4.Controls.Add(Me.Label12)
        Me.ThemedGroupBox4.Controls.Add(Me.cboIcon)
        Me.ThemedGroupBox4.Controls.Add(Me.cboSound)
        Me.ThemedGroupBox4.Controls.Add(Me.cboFunction)
        Me.ThemedGroupBox4.Controls.Add(Me.Label8)
        Me.ThemedGroupBox4.Controls.Add(Me.Label9)
        Me.ThemedGroupBox4.Controls.Add(Me.Label10)
        Me.ThemedGroupBox4.FillBody = False
        Me.ThemedGroupBox4.Location = New System.Drawing.Point(14, 196)
        Me.ThemedGroupBox4.Name = "ThemedGroupBox4"
        Me.ThemedGroupBox4.ParentContainer = Me
        Me.ThemedGroupBox4.Size = New System.Drawing.Size(604, 132)
        Me.ThemedGroupBox4.TabIndex = 2
        Me.ThemedGroupBox4.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.MatchTheme
        Me.ThemedGroupBox4.Title = "Interface"
        Me.ThemedGroupBox4.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.SeparatorAccent
        Me.ThemedGroupBox4.TransparentBackground = False
        '
        'lnkTestMessage
        '
        Me.lnkTestMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkTestMessage.AutoSize = True
        Me.lnkTestMessage.IgnoreManageReadOnlyState = True
        Me.lnkTestMessage.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkTestMessage.Location = New System.Drawing.Point(514, 107)
        Me.lnkTestMessage.Name = "lnkTestMessage"
        Me.lnkTestMessage.ParentContainer = Me
        Me.lnkTestMessage.Size = New System.Drawing.Size(74, 13)
        Me.lnkTestMessage.TabIndex = 20
        Me.lnkTestMessage.TabStop = True
        Me.lnkTestMessage.Text = "Test Message"
        '
        'txtTimeout
        '
        Me.txtTimeout.BindingField = "msg_timeout"
        Me.txtTimeout.BusinessObject = Me.MessageItems
        Me.txtTimeout.BusinessObjectEvaluated = True
        Me.txtTimeout.Location = New System.Drawing.Point(78, 100)
        Me.txtTimeout.Maximum = New Decimal(New Integer() {2000000000, 0, 0, 0})
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(120, 20)
        Me.txtTimeout.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.IgnoreManageReadOnlyState = True
        Me.Label14.Location = New System.Drawing.Point(7, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.ParentContainer = Me
        Me.Label14.Size = New System.Drawing.Size(65, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Timeout:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCaptions
        '
        Me.txtCaptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCaptions.BindingEditable = True
        Me.txtCaptions.BindingField = "msg_custombuttons"
        Me.txtCaptions.BusinessObject = Me.MessageItems
        Me.txtCaptions.BusinessObjectEvaluated = True
        Me.txtCaptions.Location = New System.Drawing.Point(380, 73)
        Me.txtCaptions.Name = "txtCaptions"
        Me.txtCaptions.Size = New System.Drawing.Size(208, 20)
        Me.txtCaptions.TabIndex = 17
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.IgnoreManageReadOnlyState = True
        Me.Label13.Location = New System.Drawing.Point(279, 77)
        Me.Label13.Name = "Label13"
        Me.Label13.ParentContainer = Me
        Me.Label13.Size = New System.Drawing.Size(95, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Button Captions:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboHeight
        '
        Me.cboHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboHeight.BindingField = "msg_height"
        Me.cboHeight.BusinessObject = Me.MessageItems
        Me.cboHeight.BusinessObjectEvaluated = True
        Me.cboHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeight.FormattingEnabled = True
        Me.cboHeight.Location = New System.Drawing.Point(380, 46)
        Me.cboHeight.Name = "cboHeight"
        Me.cboHeight.ParentContainer = Me
        Me.cboHeight.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessageHeightSize"
        Me.cboHeight.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.UsingEnum
        Me.cboHeight.Size = New System.Drawing.Size(208, 21)
        Me.cboHeight.TabIndex = 15
        '
        'cboWidth
        '
        Me.cboWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboWidth.BindingField = "msg_width"
        Me.cboWidth.BusinessObject = Me.MessageItems
        Me.cboWidth.BusinessObjectEvaluated = True
        Me.cboWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWidth.FormattingEnabled = True
        Me.cboWidth.Location = New System.Drawing.Point(380, 19)
        Me.cboWidth.Name = "cboWidth"
        Me.cboWidth.ParentContainer = Me
        Me.cboWidth.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessageWidthSize"
        Me.cboWidth.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.UsingEnum
        Me.cboWidth.Size = New System.Drawing.Size(208, 21)
        Me.cboWidth.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.IgnoreManageReadOnlyState = True
        Me.Label11.Location = New System.Drawing.Point(279, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.ParentContainer = Me
        Me.Label11.Size = New System.Drawing.Size(95, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Height:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.IgnoreManageReadOnlyState = True
        Me.Label12.Location = New System.Drawing.Point(279, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.ParentContainer = Me
        Me.Label12.Size = New System.Drawing.Size(95, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Width:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboIcon
        '
        Me.cboIcon.BindingField = "msg_icon"
        Me.cboIcon.BusinessObject = Me.MessageItems
        Me.cboIcon.BusinessObjectEvaluated = True
        Me.cboIcon.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboIcon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIcon.DropDownWidth = 250
        Me.cboIcon.FormattingEnabled = True
        Me.cboIcon.ItemHeight = 16
        Me.cboIcon.Location = New System.Drawing.Point(78, 46)
        Me.cboIcon.MaxDropDownItems = 15
        Me.cboIcon.Name = "cboIcon"
        Me.cboIcon.ParentContainer = Me
        Me.cboIcon.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessagingIcon"
        Me.cboIcon.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.UsingEnum
        Me.cboIcon.Size = New System.Drawing.Size(197, 22)
        Me.cboIcon.TabIndex = 9
        '
        'cboSound
        '
        Me.cboSound.BindingField = "msg_sound"
        Me.cboSound.BusinessObject = Me.MessageItems
        Me.cboSound.BusinessObjectEvaluated = True
        Me.cboSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSound.FormattingEnabled = True
        Me.cboSound.Location = New System.Drawing.Point(78, 73)
        Me.cboSound.Name = "cboSound"
        Me.cboSound.ParentContainer = Me
        Me.cboSound.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessagingSounds"
        Me.cboSound.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.UsingEnum
        Me.cboSound.Size = New System.Drawing.Size(197, 21)
        Me.cboSound.TabIndex = 11
        '
        'cboFunction
        '
        Me.cboFunction.BindingField = "msg_function"
        Me.cboFunction.BusinessObject = Me.MessageItems
        Me.cboFunction.BusinessObjectEvaluated = True
        Me.cboFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFunction.FormattingEnabled = True
        Me.cboFunction.Location = New System.Drawing.Point(78, 19)
        Me.cboFunction.Name = "cboFunction"
        Me.cboFunction.ParentContainer = Me
        Me.cboFunction.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessageFunction"
        Me.cboFunction.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.UsingEnum
        Me.cboFunction.Size = New System.Drawing.Size(197, 21)
        Me.cboFunction.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.IgnoreManageReadOnlyState = True
        Me.Label8.Location = New System.Drawing.Point(7, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.ParentContainer = Me
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Sound:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.IgnoreManageReadOnlyState = True
        Me.Label9.Location = New System.Drawing.Point(7, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.ParentContainer = Me
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Icon:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.IgnoreManageReadOnlyState = True
        Me.Label10.Location = New System.Drawing.Point(7, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.ParentContainer = Me
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Function:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ThemedGroupBox2
        '
        Me.ThemedGroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThemedGroupBox2.Controls.Add(Me.txtMessage)
        Me.ThemedGroupBox2.Controls.Add(Me.RichTextToolStrip1)
        Me.ThemedGroupBox2.FillBody = False
        Me.ThemedGroupBox2.Location = New System.Drawing.Point(14, 142)
        Me.ThemedGroupBox2.Name = "ThemedGroupBox2"
        Me.ThemedGroupBox2.ParentContainer = Me
        Me.ThemedGroupBox2.Size = New System.Drawing.Size(604, 49)
        Me.ThemedGroupBox2.TabIndex = 1
        Me.ThemedGroupBox2.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.MatchTheme
        Me.ThemedGroupBox2.Title = "Message"
        Me.ThemedGroupBox2.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.SeparatorAccent
        Me.ThemedGroupBox2.TransparentBackground = False
        '
        'txtMessage
        '
        Me.txtMessage.AcceptsTab = True
        Me.txtMessage.BackColor = System.Drawing.Color.White
        Me.txtMessage.BindingField = "msg_text"
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMessage.BusinessObject = Me.MessageItems
        Me.txtMessage.BusinessObjectEvaluated = True
        Me.txtMessage.ContextMenuDefault = Nothing
        Me.txtMessage.ContextMenuStripDefault = Nothing
        Me.txtMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.FormattingToolStrip = Me.RichTextToolStrip1
        Me.txtMessage.HideSelection = False
        Me.txtMessage.Location = New System.Drawing.Point(2, 41)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ShowCutCopyPasteContextMenu = False
        Me.txtMessage.Size = New System.Drawing.Size(600, 6)
        Me.txtMessage.TabIndex = 2
        Me.txtMessage.Text = ""
        Me.txtMessage.UnderlineYOffset = 0
        Me.txtMessage.UseUndoCompatibleTextAccess = False
        '
        'RichTextToolStrip1
        '
        Me.RichTextToolStrip1.ActiveRichTextControl = Nothing
        Me.RichTextToolStrip1.AllowMerge = False
        Me.RichTextToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.RichTextToolStrip1.Location = New System.Drawing.Point(2, 16)
        Me.RichTextToolStrip1.Name = "RichTextToolStrip1"
        Me.RichTextToolStrip1.Size = New System.Drawing.Size(600, 25)
        Me.RichTextToolStrip1.Stretch = True
        Me.RichTextToolStrip1.TabIndex = 1
        Me.RichTextToolStrip1.Text = "RichTextToolStrip1"
        '
        'ThemedGroupBox1
        '
        Me.ThemedGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThemedGroupBox1.Controls.Add(Me.ThemedGroupBox3)
        Me.ThemedGroupBox1.Controls.Add(Me.txtEventID)
        Me.ThemedGroupBox1.Controls.Add(Me.cboTitle)
        Me.ThemedGroupBox1.Controls.Add(Me.cmdGenerate)
        Me.ThemedGroupBox1.Controls.Add(Me.Label5)
        Me.ThemedGroupBox1.Controls.Add(Me.cboLanguage)
        Me.ThemedGroupBox1.Controls.Add(Me.Label3)
        Me.ThemedGroupBox1.Controls.Add(Me.Label4)
        Me.ThemedGroupBox1.Controls.Add(Me.txtKey)
        Me.ThemedGroupBox1.Controls.Add(Me.Label6)
        Me.ThemedGroupBox1.FillBody = False
        Me.ThemedGroupBox1.Location = New System.Drawing.Point(14, 9)
        Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
        Me.ThemedGroupBox1.ParentContainer = Me
        Me.ThemedGroupBox1.Size = New System.Drawing.Size(604, 124)
        Me.ThemedGroupBox1.TabIndex = 0
        Me.ThemedGroupBox1.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.MatchTheme
        Me.ThemedGroupBox1.Title = "General"
        Me.ThemedGroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.SeparatorAccent
        Me.ThemedGroupBox1.TransparentBackground = False
        '
        'ThemedGroupBox3
        '
        Me.ThemedGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThemedGroupBox3.Controls.Add(Me.cboCategory)
        Me.ThemedGroupBox3.Controls.Add(Me.Label7)
        Me.ThemedGroupBox3.FillBody = False
        Me.ThemedGroupBox3.Location = New System.Drawing.Point(8, 79)
        Me.ThemedGroupBox3.Name = "ThemedGroupBox3"
        Me.ThemedGroupBox3.ParentContainer = Me
        Me.ThemedGroupBox3.Size = New System.Drawing.Size(590, 36)
        Me.ThemedGroupBox3.TabIndex = 20
        Me.ThemedGroupBox3.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.MatchTheme
        Me.ThemedGroupBox3.Title = ""
        Me.ThemedGroupBox3.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.None
        Me.ThemedGroupBox3.TransparentBackground = False
        '
        'cboCategory
        '
        Me.cboCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCategory.BindingField = "msg_Category"
        Me.cboCategory.BindingProperty = "Text"
        Me.cboCategory.BusinessObject = Me.MessageItems
        Me.cboCategory.BusinessObjectEvaluated = True
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(70, 10)
        Me.cboCategory.MaxDropDownItems = 15
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.ParentContainer = Me
        Me.cboCategory.PopulateOnFormLoad = MicroFour.StrataFrame.UI.PopulateOnLoadOptions.None
        ListPopulationSettings2.BusinessObjectType = "SFMessaging.MessageItemsBO"
        ListPopulationSettings2.DisplayFieldNames.AddRange(New String() {"msg_Category"})
        ListPopulationSettings2.DropDownFormatString = ""
        ListPopulationSettings2.FormatString = "{0}"
        ListPopulationSettings2.MethodToExecute = "FillDistinctCategories;System.Int32,MicroFour.StrataFrame.Messaging.MessageItemType"
        ListPopulationSettings2.ValueMember = "msg_Category"
        Me.cboCategory.PopulationDataSourceSettings = ListPopulationSettings2
        Me.cboCategory.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.UsingBOMethod
        Me.cboCategory.Size = New System.Drawing.Size(510, 21)
        Me.cboCategory.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.IgnoreManageReadOnlyState = True
        Me.Label7.Location = New System.Drawing.Point(-3, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.ParentContainer = Me
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Category:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEventID
        '
        Me.txtEventID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEventID.BindingField = "msg_event"
        Me.txtEventID.BusinessObject = Me.MessageItems
        Me.txtEventID.BusinessObjectEvaluated = True
        Me.txtEventID.Location = New System.Drawing.Point(380, 45)
        Me.txtEventID.Maximum = New Decimal(New Integer() {2000000000, 0, 0, 0})
        Me.txtEventID.Name = "txtEventID"
        Me.txtEventID.Size = New System.Drawing.Size(124, 20)
        Me.txtEventID.TabIndex = 18
        '
        'cboTitle
        '
        Me.cboTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTitle.BindingField = "msg_title"
        Me.cboTitle.BindingProperty = "Text"
        Me.cboTitle.BusinessObject = Me.MessageItems
        Me.cboTitle.BusinessObjectEvaluated = True
        Me.cboTitle.FormattingEnabled = True
        Me.cboTitle.Location = New System.Drawing.Point(78, 46)
        Me.cboTitle.MaxDropDownItems = 15
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.ParentContainer = Me
        ListPopulationSettings3.BusinessObjectType = "SFMessaging.MessageItemsBO"
        ListPopulationSettings3.DisplayFieldNames.AddRange(New String() {"msg_title"})
        ListPopulationSettings3.DropDownFormatString = ""
        ListPopulationSettings3.FormatString = "{0}"
        ListPopulationSettings3.MethodToExecute = "FillDistinctApplicationTitles;System.Int32,MicroFour.StrataFrame.Messaging.Message" & _
            "ItemType"
        ListPopulationSettings3.ValueMember = "msg_title"
        Me.cboTitle.PopulationDataSourceSettings = ListPopulationSettings3
        Me.cboTitle.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.UsingBOMethod
        Me.cboTitle.Size = New System.Drawing.Size(200, 21)
        Me.cboTitle.TabIndex = 14
        '
        'cmdGenerate
        '
        Me.cmdGenerate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGenerate.Location = New System.Drawing.Point(513, 44)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.ParentContainer = Me
        Me.cmdGenerate.Size = New System.Drawing.Size(75, 23)
        Me.cmdGenerate.TabIndex = 19
        Me.cmdGenerate.TabStop = False
        Me.cmdGenerate.Text = "Generate ID"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.IgnoreManageReadOnlyState = True
        Me.Label5.Location = New System.Drawing.Point(288, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.ParentContainer = Me
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Event ID:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLanguage
        '
        Me.cboLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLanguage.BindingField = "msg_language"
        Me.cboLanguage.BusinessObject = Me.MessageItems
        Me.cboLanguage.BusinessObjectEvaluated = True
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(380, 19)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.ParentContainer = Me
        Me.cboLanguage.Size = New System.Drawing.Size(208, 21)
        Me.cboLanguage.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.IgnoreManageReadOnlyState = True
        Me.Label3.Location = New System.Drawing.Point(288, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.ParentContainer = Me
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Language:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.IgnoreManageReadOnlyState = True
        Me.Label4.Location = New System.Drawing.Point(5, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.ParentContainer = Me
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Title:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKey
        '
        Me.txtKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKey.BindingEditable = True
        Me.txtKey.BindingField = "msg_key"
        Me.txtKey.BusinessObject = Me.MessageItems
        Me.txtKey.BusinessObjectEvaluated = True
        Me.txtKey.Location = New System.Drawing.Point(78, 20)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(200, 20)
        Me.txtKey.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.IgnoreManageReadOnlyState = True
        Me.Label6.Location = New System.Drawing.Point(7, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.ParentContainer = Me
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Key:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PageProjectSettings
        '
        Me.PageProjectSettings.Controls.Add(Me.ProjectSettingsControl1)
        Me.PageProjectSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageProjectSettings.Location = New System.Drawing.Point(0, 0)
        Me.PageProjectSettings.Name = "PageProjectSettings"
        Me.PageProjectSettings.PageDescription = "Project Settings"
        Me.PageProjectSettings.RenderAsSolidBackground = True
        Me.PageProjectSettings.Size = New System.Drawing.Size(632, 339)
        Me.PageProjectSettings.TabIndex = 0
        '
        'ProjectSettingsControl1
        '
        BusinessObjectTranslationItem1.DestinationBusinessObject = "ProjectSettingsControl._MessageLanguages"
        BusinessObjectTranslationItem1.SourceBusinessObject = "MessageEditor._MessageLanguages"
        BusinessObjectTranslationItem2.DestinationBusinessObject = "ProjectSettingsControl._MessageProjects"
        BusinessObjectTranslationItem2.SourceBusinessObject = "MessageEditor._MessageProjects"
        Me.ProjectSettingsControl1.BOTranslations.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem() {BusinessObjectTranslationItem1, BusinessObjectTranslationItem2})
        Me.ProjectSettingsControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProjectSettingsControl1.IsRepository = False
        Me.ProjectSettingsControl1.Location = New System.Drawing.Point(0, 0)
        Me.ProjectSettingsControl1.Name = "ProjectSettingsControl1"
        Me.ProjectSettingsControl1.ParentContainer = Me
        Me.ProjectSettingsControl1.Size = New System.Drawing.Size(632, 339)
        Me.ProjectSettingsControl1.TabIndex = 0
        '
        'PageLoading
        '
        Me.PageLoading.Controls.Add(Me.ProgressBar1)
        Me.PageLoading.Controls.Add(Me.Label15)
        Me.PageLoading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageLoading.Location = New System.Drawing.Point(0, 0)
        Me.PageLoading.Name = "PageLoading"
        Me.PageLoading.PageDescription = "LoadingTreeView"
        Me.PageLoading.RenderAsSolidBackground = True
        Me.PageLoading.Size = New System.Drawing.Size(632, 339)
        Me.PageLoading.TabIndex = 0
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(151, 71)
        Me.ProgressBar1.MarqueeAnimationSpeed = 80
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(334, 12)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.IgnoreManageReadOnlyState = True
        Me.Label15.Location = New System.Drawing.Point(148, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.ParentContainer = Me
        Me.Label15.Size = New System.Drawing.Size(337, 23)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Loading the TreeView, please wait..."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PageNotSelected
        '
        Me.PageNotSelected.Controls.Add(Me.Label2)
        Me.PageNotSelected.Controls.Add(Me.Label1)
        Me.PageNotSelected.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageNotSelected.Location = New System.Drawing.Point(0, 0)
        Me.PageNotSelected.Name = "PageNotSelected"
        Me.PageNotSelected.PageDescription = "Item Not Selected"
        Me.PageNotSelected.RenderAsSolidBackground = True
        Me.PageNotSelected.Size = New System.Drawing.Size(632, 339)
        Me.PageNotSelected.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.Location = New System.Drawing.Point(14, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(604, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Item Not Selected"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(15, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(604, 92)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "There is currently no item selected.  Make a selection for more options."
        '
        'MessagingSearch
        '
        Me.MessagingSearch.ParentContainer = Me
        Me.MessagingSearch.SynchronizingObject = Me
        '
        'MessageProjects
        '
        Me.MessageProjects.ManageUIReadOnlyState = False
        Me.MessageProjects.ParentContainer = Me
        Me.MessageProjects.SynchronizingObject = Me
        '
        'MessageLanguages
        '
        Me.MessageLanguages.ManageUIReadOnlyState = False
        Me.MessageLanguages.ParentBusinessObject = Me.MessageProjects
        Me.MessageLanguages.ParentContainer = Me
        Me.MessageLanguages.SynchronizingObject = Me
        '
        'ThemedToolStrip1
        '
        Me.ThemedToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ThemedToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearchArea, Me.ToolStripSeparator6, Me.cmdPackage, Me.ToolStripSeparator1, Me.cmdReload, Me.cmdOpenOutput, Me.SepItemActions, Me.Item_Save, Me.Item_Undo, Me.ToolStripSeparator2, Me.cmdClose})
        Me.ThemedToolStrip1.Location = New System.Drawing.Point(0, 40)
        Me.ThemedToolStrip1.Name = "ThemedToolStrip1"
        Me.ThemedToolStrip1.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.ThemedToolStrip1.Size = New System.Drawing.Size(901, 25)
        Me.ThemedToolStrip1.TabIndex = 2
        Me.ThemedToolStrip1.Text = "ThemedToolStrip1"
        '
        'cmdSearchArea
        '
        Me.cmdSearchArea.CheckOnClick = True
        Me.cmdSearchArea.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdSearchArea.Image = CType(resources.GetObject("cmdSearchArea.Image"), System.Drawing.Image)
        Me.cmdSearchArea.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSearchArea.Name = "cmdSearchArea"
        Me.cmdSearchArea.Size = New System.Drawing.Size(23, 22)
        Me.cmdSearchArea.Text = "Search"
        Me.cmdSearchArea.ToolTipText = "Toggles the search panel and allows queries to be performed to find localization " & _
            "values."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'cmdPackage
        '
        Me.cmdPackage.Image = CType(resources.GetObject("cmdPackage.Image"), System.Drawing.Image)
        Me.cmdPackage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPackage.Name = "cmdPackage"
        Me.cmdPackage.Size = New System.Drawing.Size(101, 22)
        Me.cmdPackage.Text = "Generate XML"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdReload
        '
        Me.cmdReload.Image = CType(resources.GetObject("cmdReload.Image"), System.Drawing.Image)
        Me.cmdReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReload.Name = "cmdReload"
        Me.cmdReload.Size = New System.Drawing.Size(63, 22)
        Me.cmdReload.Text = "Reload"
        '
        'cmdOpenOutput
        '
        Me.cmdOpenOutput.Image = CType(resources.GetObject("cmdOpenOutput.Image"), System.Drawing.Image)
        Me.cmdOpenOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOpenOutput.Name = "cmdOpenOutput"
        Me.cmdOpenOutput.Size = New System.Drawing.Size(133, 22)
        Me.cmdOpenOutput.Text = "Open Output Folder"
        '
        'SepItemActions
        '
        Me.SepItemActions.Name = "SepItemActions"
        Me.SepItemActions.Size = New System.Drawing.Size(6, 25)
        Me.SepItemActions.Visible = False
        '
        'Item_Save
        '
        Me.Item_Save.Image = CType(resources.GetObject("Item_Save.Image"), System.Drawing.Image)
        Me.Item_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Item_Save.Name = "Item_Save"
        Me.Item_Save.Size = New System.Drawing.Size(51, 22)
        Me.Item_Save.Text = "Save"
        Me.Item_Save.Visible = False
        '
        'Item_Undo
        '
        Me.Item_Undo.Image = CType(resources.GetObject("Item_Undo.Image"), System.Drawing.Image)
        Me.Item_Undo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Item_Undo.Name = "Item_Undo"
        Me.Item_Undo.Size = New System.Drawing.Size(56, 22)
        Me.Item_Undo.Text = "Undo"
        Me.Item_Undo.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdClose
        '
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(56, 22)
        Me.cmdClose.Text = "Close"
        '
        'grdHeader
        '
        Me.grdHeader.DetailText = ""
        Me.grdHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdHeader.HeaderImage = CType(resources.GetObject("grdHeader.HeaderImage"), System.Drawing.Image)
        Me.grdHeader.Location = New System.Drawing.Point(0, 0)
        Me.grdHeader.Name = "grdHeader"
        Me.grdHeader.ParentContainer = Me
        Me.grdHeader.PropertyToLocalize = "Title"
        Me.grdHeader.Size = New System.Drawing.Size(901, 40)
        Me.grdHeader.TabIndex = 0
        Me.grdHeader.Title = "Project Title..."
        Me.grdHeader.TitleYOffset = 7
        Me.grdHeader.UseAlternateThemeColors = True
        '
        'MyWaitWindow
        '
        Me.MyWaitWindow.AutoSizeForm = True
        Me.MyWaitWindow.DisplayTitle = True
        Me.MyWaitWindow.Message = ""
        Me.MyWaitWindow.MessageFont = New System.Drawing.Font("Arial", 9.0!)
        Me.MyWaitWindow.ShowInScreen = False
        Me.MyWaitWindow.SynchronizingObject = Me
        Me.MyWaitWindow.Title = ""
        Me.MyWaitWindow.TitleFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.MyWaitWindow.WaitWindowLocation = MicroFour.StrataFrame.Messaging.MessagingCardinalPosition.Middle
        '
        'cmdTestValues
        '
        Me.cmdTestValues.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmi_Test_Character, Me.cmi_Test_Numeric})
        Me.cmdTestValues.Name = "cmdTestValues"
        Me.cmdTestValues.Size = New System.Drawing.Size(216, 48)
        '
        'cmi_Test_Character
        '
        Me.cmi_Test_Character.Name = "cmi_Test_Character"
        Me.cmi_Test_Character.Size = New System.Drawing.Size(215, 22)
        Me.cmi_Test_Character.Text = "With Character Test Values"
        '
        'cmi_Test_Numeric
        '
        Me.cmi_Test_Numeric.Name = "cmi_Test_Numeric"
        Me.cmi_Test_Numeric.Size = New System.Drawing.Size(215, 22)
        Me.cmi_Test_Numeric.Text = "With Numeric Test Values"
        '
        'spToolsBottom
        '
        Me.spToolsBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spToolsBottom.DrawFlat = True
        Me.spToolsBottom.Location = New System.Drawing.Point(0, 65)
        Me.spToolsBottom.Name = "spToolsBottom"
        Me.spToolsBottom.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spToolsBottom.Panel1
        '
        Me.spToolsBottom.Panel1.Controls.Add(Me.ThemedSplitContainer1)
        '
        'spToolsBottom.Panel2
        '
        Me.spToolsBottom.Panel2.Controls.Add(Me.pmTools)
        Me.spToolsBottom.Size = New System.Drawing.Size(901, 512)
        Me.spToolsBottom.SplitterDistance = 339
        Me.spToolsBottom.TabIndex = 3
        Me.spToolsBottom.TickMarks = False
        '
        'pmTools
        '
        Me.pmTools.Controls.Add(Me.PageSearchArea)
        Me.pmTools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pmTools.Location = New System.Drawing.Point(0, 0)
        Me.pmTools.Name = "pmTools"
        Me.pmTools.PageCollection.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.PanelManagerPage() {Me.PageSearchArea})
        Me.pmTools.ParentContainer = Me
        Me.pmTools.ShowPageNumbersInDesigner = True
        Me.pmTools.Size = New System.Drawing.Size(901, 169)
        Me.pmTools.TabIndex = 0
        '
        'PageSearchArea
        '
        Me.PageSearchArea.Controls.Add(Me.lstSearchResults)
        Me.PageSearchArea.Controls.Add(Me.ssSearch)
        Me.PageSearchArea.Controls.Add(Me.tsSearch)
        Me.PageSearchArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageSearchArea.Location = New System.Drawing.Point(0, 0)
        Me.PageSearchArea.Name = "PageSearchArea"
        Me.PageSearchArea.PageDescription = "Search Area"
        Me.PageSearchArea.RenderAsSolidBackground = True
        Me.PageSearchArea.Size = New System.Drawing.Size(901, 169)
        Me.PageSearchArea.TabIndex = 0
        '
        'lstSearchResults
        '
        Me.lstSearchResults.CausesValidation = False
        Me.lstSearchResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader4, Me.ColumnHeader2})
        Me.lstSearchResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSearchResults.FullRowSelect = True
        Me.lstSearchResults.HideSelection = False
        Me.lstSearchResults.Location = New System.Drawing.Point(0, 25)
        Me.lstSearchResults.MultiSelect = False
        Me.lstSearchResults.Name = "lstSearchResults"
        Me.lstSearchResults.ParentContainer = Me
        Me.lstSearchResults.PopulateOnFormLoad = MicroFour.StrataFrame.UI.PopulateOnLoadOptions.None
        ListViewPopulationSettings1.BusinessObjectType = "SFMessaging.MessagingSearchBO"
        ListViewPopulationSettings1.DisplayFieldNames.AddRange(New String() {"search_Key", "search_Text", "search_Title"})
        ListViewPopulationSettings1.DropDownFormatString = ""
        ListViewPopulationColumn1.FormatString = ""
        ListViewPopulationColumn1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn2.FormatString = "{0}"
        ListViewPopulationColumn2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn3.FormatString = "N/A"
        ListViewPopulationColumn3.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.ColumnEvaluatedEvent
        ListViewPopulationColumn4.FormatString = "N/A"
        ListViewPopulationColumn4.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.ColumnEvaluatedEvent
        ListViewPopulationColumn5.FormatString = "{2}"
        ListViewPopulationColumn5.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationSettings1.FormatColumns.AddRange(New MicroFour.StrataFrame.UI.ListViewPopulationColumn() {ListViewPopulationColumn1, ListViewPopulationColumn2, ListViewPopulationColumn3, ListViewPopulationColumn4, ListViewPopulationColumn5})
        ListViewPopulationSettings1.FormatString = "{0}"
        ListViewPopulationSettings1.MethodToExecute = "CopyDataFrom;MicroFour.StrataFrame.Business.BusinessLayerBase,MicroFour.StrataFrame.B" & _
            "usiness.BusinessCloneDataType"
        ListViewPopulationSettings1.ValueMember = "search_PrimaryKey"
        Me.lstSearchResults.PopulationDataSourceSettings = ListViewPopulationSettings1
        Me.lstSearchResults.Size = New System.Drawing.Size(901, 122)
        Me.lstSearchResults.SmallImageList = Me.imgList
        Me.lstSearchResults.TabIndex = 5
        Me.lstSearchResults.UseCompatibleStateImageBehavior = False
        Me.lstSearchResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 24
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Key"
        Me.ColumnHeader3.Width = 200
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Message / Text"
        Me.ColumnHeader5.Width = 420
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Language"
        Me.ColumnHeader4.Width = 138
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Title"
        Me.ColumnHeader2.Width = 220
        '
        'ssSearch
        '
        Me.ssSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblKeyCount})
        Me.ssSearch.Location = New System.Drawing.Point(0, 147)
        Me.ssSearch.Name = "ssSearch"
        Me.ssSearch.Size = New System.Drawing.Size(901, 22)
        Me.ssSearch.TabIndex = 6
        Me.ssSearch.Text = "ThemedStatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(71, 17)
        Me.ToolStripStatusLabel1.Text = "Keys Found:"
        '
        'lblKeyCount
        '
        Me.lblKeyCount.Name = "lblKeyCount"
        Me.lblKeyCount.Size = New System.Drawing.Size(16, 17)
        Me.lblKeyCount.Text = "..."
        '
        'tsSearch
        '
        Me.tsSearch.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.txtSearchText, Me.cmdFind, Me.ToolStripSeparator5, Me.cmdSearchOptions})
        Me.tsSearch.Location = New System.Drawing.Point(0, 0)
        Me.tsSearch.Name = "tsSearch"
        Me.tsSearch.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsSearch.Size = New System.Drawing.Size(901, 25)
        Me.tsSearch.TabIndex = 4
        Me.tsSearch.Text = "ThemedToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(33, 22)
        Me.ToolStripLabel1.Text = "Find:"
        '
        'txtSearchText
        '
        Me.txtSearchText.Name = "txtSearchText"
        Me.txtSearchText.Size = New System.Drawing.Size(200, 25)
        '
        'cmdFind
        '
        Me.cmdFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(23, 22)
        Me.cmdFind.Text = "Find"
        Me.cmdFind.ToolTipText = "Executes the query to find the specified text"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'cmdSearchOptions
        '
        Me.cmdSearchOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mi_Search_KeyNames, Me.mi_Search_MessageTitles, Me.mi_Search_TextAreas, Me.ToolStripSeparator4, Me.mi_Search_Messages, Me.mi_Search_TextValues, Me.ToolStripMenuItem4, Me.mi_Search_Languages})
        Me.cmdSearchOptions.Image = CType(resources.GetObject("cmdSearchOptions.Image"), System.Drawing.Image)
        Me.cmdSearchOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSearchOptions.Name = "cmdSearchOptions"
        Me.cmdSearchOptions.Size = New System.Drawing.Size(116, 22)
        Me.cmdSearchOptions.Text = "Search Options"
        '
        'mi_Search_KeyNames
        '
        Me.mi_Search_KeyNames.Checked = True
        Me.mi_Search_KeyNames.CheckOnClick = True
        Me.mi_Search_KeyNames.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mi_Search_KeyNames.Name = "mi_Search_KeyNames"
        Me.mi_Search_KeyNames.Size = New System.Drawing.Size(225, 22)
        Me.mi_Search_KeyNames.Text = "Search within Key Names"
        '
        'mi_Search_MessageTitles
        '
        Me.mi_Search_MessageTitles.Checked = True
        Me.mi_Search_MessageTitles.CheckOnClick = True
        Me.mi_Search_MessageTitles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mi_Search_MessageTitles.Name = "mi_Search_MessageTitles"
        Me.mi_Search_MessageTitles.Size = New System.Drawing.Size(225, 22)
        Me.mi_Search_MessageTitles.Text = "Search within Message Titles"
        '
        'mi_Search_TextAreas
        '
        Me.mi_Search_TextAreas.Checked = True
        Me.mi_Search_TextAreas.CheckOnClick = True
        Me.mi_Search_TextAreas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mi_Search_TextAreas.Name = "mi_Search_TextAreas"
        Me.mi_Search_TextAreas.Size = New System.Drawing.Size(225, 22)
        Me.mi_Search_TextAreas.Text = "Search within Text Areas"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(222, 6)
        '
        'mi_Search_Messages
        '
        Me.mi_Search_Messages.Checked = True
        Me.mi_Search_Messages.CheckOnClick = True
        Me.mi_Search_Messages.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mi_Search_Messages.Name = "mi_Search_Messages"
        Me.mi_Search_Messages.Size = New System.Drawing.Size(225, 22)
        Me.mi_Search_Messages.Text = "Include Messages"
        '
        'mi_Search_TextValues
        '
        Me.mi_Search_TextValues.Checked = True
        Me.mi_Search_TextValues.CheckOnClick = True
        Me.mi_Search_TextValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mi_Search_TextValues.Name = "mi_Search_TextValues"
        Me.mi_Search_TextValues.Size = New System.Drawing.Size(225, 22)
        Me.mi_Search_TextValues.Text = "Include Text Values"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(222, 6)
        '
        'mi_Search_Languages
        '
        Me.mi_Search_Languages.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mi_Languages_AllLanguages})
        Me.mi_Search_Languages.Name = "mi_Search_Languages"
        Me.mi_Search_Languages.Size = New System.Drawing.Size(225, 22)
        Me.mi_Search_Languages.Text = "Language"
        '
        'mi_Languages_AllLanguages
        '
        Me.mi_Languages_AllLanguages.Checked = True
        Me.mi_Languages_AllLanguages.CheckOnClick = True
        Me.mi_Languages_AllLanguages.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mi_Languages_AllLanguages.Name = "mi_Languages_AllLanguages"
        Me.mi_Languages_AllLanguages.Size = New System.Drawing.Size(148, 22)
        Me.mi_Languages_AllLanguages.Text = "All Languages"
        '
        'MyRegistry
        '
        Me.MyRegistry.RegistryKey = "HKEY_CURRENT_USER\Software\MicroFour\Messaging"
        '
        'bwLoad
        '
        Me.bwLoad.WorkerReportsProgress = True
        Me.bwLoad.WorkerSupportsCancellation = True
        '
        'tmStart
        '
        Me.tmStart.Interval = 1000
        '
        'rapidSpellAsYouType1
        '
        Me.rapidSpellAsYouType1.AddMenuText = "Add"
        Me.rapidSpellAsYouType1.AllowAnyCase = False
        Me.rapidSpellAsYouType1.AllowMixedCase = False
        Me.rapidSpellAsYouType1.CheckAsYouType = True
        Me.rapidSpellAsYouType1.CheckCompoundWords = False
        Me.rapidSpellAsYouType1.ConsiderationRange = 500
        Me.rapidSpellAsYouType1.ContextMenuStripEnabled = True
        Me.rapidSpellAsYouType1.DictFilePath = Nothing
        Me.rapidSpellAsYouType1.FindCapitalizedSuggestions = False
        Me.rapidSpellAsYouType1.GUILanguage = Keyoti.RapidSpell.LanguageType.ENGLISH
        Me.rapidSpellAsYouType1.IgnoreAllMenuText = "Ignore All"
        Me.rapidSpellAsYouType1.IgnoreCapitalizedWords = False
        Me.rapidSpellAsYouType1.IgnoreURLsAndEmailAddresses = True
        Me.rapidSpellAsYouType1.IgnoreWordsWithDigits = True
        Me.rapidSpellAsYouType1.IgnoreXML = False
        Me.rapidSpellAsYouType1.IncludeUserDictionaryInSuggestions = True
        Me.rapidSpellAsYouType1.LanguageParser = Keyoti.RapidSpell.LanguageType.ENGLISH
        Me.rapidSpellAsYouType1.LookIntoHyphenatedText = True
        Me.rapidSpellAsYouType1.SeparateHyphenWords = False
        Me.rapidSpellAsYouType1.ShowAddMenuOption = True
        Me.rapidSpellAsYouType1.ShowSuggestionsContextMenu = True
        Me.rapidSpellAsYouType1.ShowSuggestionsWhenTextIsSelected = False
        Me.rapidSpellAsYouType1.SuggestionsMethod = Keyoti.RapidSpell.SuggestionsMethodType.HashingSuggestions
        Me.rapidSpellAsYouType1.SuggestSplitWords = True
        Me.rapidSpellAsYouType1.TextComponent = Nothing
        Me.rapidSpellAsYouType1.UnderlineColor = System.Drawing.Color.Red
        Me.rapidSpellAsYouType1.UnderlineStyle = Keyoti.RapidSpell.UnderlineStyle.Squiggle
        Me.rapidSpellAsYouType1.UpdateAllTextBoxes = True
        Me.rapidSpellAsYouType1.UserDictionaryFile = Nothing
        Me.rapidSpellAsYouType1.V2Parser = True
        '
        'MessageEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 577)
        Me.ControlBox = False
        Me.Controls.Add(Me.spToolsBottom)
        Me.Controls.Add(Me.ThemedToolStrip1)
        Me.Controls.Add(Me.grdHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MessageEditor"
        Me.PrimaryBusinessObject = Me.MessageProjects
        Me.Text = "MessageEditor"
        Me.ThemedSplitContainer1.Panel1.ResumeLayout(False)
        Me.ThemedSplitContainer1.Panel2.ResumeLayout(False)
        Me.ThemedSplitContainer1.ResumeLayout(False)
        Me.cmTree.ResumeLayout(False)
        CType(Me.pmEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pmEditor.ResumeLayout(False)
        Me.PageTextValue.ResumeLayout(False)
        CType(Me.ThemedGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox6.ResumeLayout(False)
        Me.ThemedGroupBox6.PerformLayout()
        CType(Me.ThemedGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox5.ResumeLayout(False)
        Me.ThemedGroupBox5.PerformLayout()
        Me.PageItemEditor.ResumeLayout(False)
        CType(Me.ThemedGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox4.ResumeLayout(False)
        Me.ThemedGroupBox4.PerformLayout()
        CType(Me.txtTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThemedGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox2.ResumeLayout(False)
        Me.ThemedGroupBox2.PerformLayout()
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.ThemedGroupBox1.PerformLayout()
        CType(Me.ThemedGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox3.ResumeLayout(False)
        CType(Me.txtEventID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PageProjectSettings.ResumeLayout(False)
        CType(Me.ProjectSettingsControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PageLoading.ResumeLayout(False)
        Me.PageNotSelected.ResumeLayout(False)
        Me.ThemedToolStrip1.ResumeLayout(False)
        Me.ThemedToolStrip1.PerformLayout()
        Me.cmdTestValues.ResumeLayout(False)
        Me.spToolsBottom.Panel1.ResumeLayout(False)
        Me.spToolsBottom.Panel2.ResumeLayout(False)
        Me.spToolsBottom.ResumeLayout(False)
        CType(Me.pmTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pmTools.ResumeLayout(False)
        Me.PageSearchArea.ResumeLayout(False)
        Me.PageSearchArea.PerformLayout()
        Me.ssSearch.ResumeLayout(False)
        Me.ssSearch.PerformLayout()
        Me.tsSearch.ResumeLayout(False)
        Me.tsSearch.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
