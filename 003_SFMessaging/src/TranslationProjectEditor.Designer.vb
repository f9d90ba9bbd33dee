<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TranslationProjectEditor
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TranslationProjectEditor))
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings()
        Dim ListViewPopulationSettings1 As MicroFour.StrataFrame.UI.ListViewPopulationSettings = New MicroFour.StrataFrame.UI.ListViewPopulationSettings()
        Dim ListViewPopulationColumn1 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim ListViewPopulationColumn2 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim ListViewPopulationColumn3 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim BusinessObjectTranslationItem1 As MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem = New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem()
        Dim BusinessObjectTranslationItem2 As MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem = New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem()
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.cboTo = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.MessageTranslationProjects = New SFMessaging.MessageTranslationProjectsBO(Me.components)
        Me.Label4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.cboFrom = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.txtTitle = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.cboProjects = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.MessageLanguages = New SFMessaging.MessageLanguagesBO(Me.components)
        Me.cmdCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdSave = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.BrowseDialog1 = New MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialog(Me.components)
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblMessages = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTextValues = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTotalItems = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lstItems = New MicroFour.StrataFrame.UI.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imgIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdMessages = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdTextValues = New System.Windows.Forms.ToolStripButton()
        Me.MessageItems = New SFMessaging.MessageItemsBO(Me.components)
        Me.MessageTranslationItems = New SFMessaging.MessageTranslationItemsBO(Me.components)
        Me.ItemPicker = New MicroFour.StrataFrame.UI.Windows.Forms.ChildFormDialog(Me.components)
        Me.ThemedContainer1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedContainer()
        Me.ThemedContainer2 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedContainer()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ThemedContainer1.SuspendLayout()
        Me.ThemedContainer2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = "Maintain the project translation details below."
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.HeaderImage = CType(resources.GetObject("GradientFormHeader1.HeaderImage"), System.Drawing.Image)
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.PropertyToLocalize = "Title"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(667, 60)
        Me.GradientFormHeader1.TabIndex = 0
        Me.GradientFormHeader1.TabStop = False
        Me.GradientFormHeader1.Title = "Translation Project Editor"
        '
        'cboTo
        '
        Me.cboTo.BindingField = "mtp_tocodepage"
        Me.cboTo.BusinessObject = Me.MessageTranslationProjects
        Me.cboTo.BusinessObjectEvaluated = True
        Me.cboTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTo.FormattingEnabled = True
        Me.cboTo.Location = New System.Drawing.Point(104, 113)
        Me.cboTo.Name = "cboTo"
        Me.cboTo.ParentContainer = Me
        Me.cboTo.Size = New System.Drawing.Size(255, 21)
        Me.cboTo.TabIndex = 7
        '
        'MessageTranslationProjects
        '
        Me.MessageTranslationProjects.ParentContainer = Me
        Me.MessageTranslationProjects.SynchronizingObject = Me
        '
        'Label4
        '
        Me.Label4.IgnoreManageReadOnlyState = True
        Me.Label4.Location = New System.Drawing.Point(9, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.ParentContainer = Me
        Me.Label4.Size = New System.Drawing.Size(89, 18)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Translate To:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboFrom
        '
        Me.cboFrom.BindingField = "mtp_fromcodepage"
        Me.cboFrom.BusinessObject = Me.MessageTranslationProjects
        Me.cboFrom.BusinessObjectEvaluated = True
        Me.cboFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFrom.FormattingEnabled = True
        Me.cboFrom.Location = New System.Drawing.Point(104, 86)
        Me.cboFrom.Name = "cboFrom"
        Me.cboFrom.ParentContainer = Me
        Me.cboFrom.Size = New System.Drawing.Size(255, 21)
        Me.cboFrom.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.IgnoreManageReadOnlyState = True
        Me.Label3.Location = New System.Drawing.Point(9, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.ParentContainer = Me
        Me.Label3.Size = New System.Drawing.Size(89, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Translate From:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTitle
        '
        Me.txtTitle.BindingEditable = True
        Me.txtTitle.BindingField = "mtp_title"
        Me.txtTitle.BusinessObject = Me.MessageTranslationProjects
        Me.txtTitle.BusinessObjectEvaluated = True
        Me.txtTitle.Location = New System.Drawing.Point(104, 33)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(528, 20)
        Me.txtTitle.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.Location = New System.Drawing.Point(9, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(89, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Title:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboProjects
        '
        Me.cboProjects.BindingField = "mtp_prj_pk"
        Me.cboProjects.BusinessObject = Me.MessageTranslationProjects
        Me.cboProjects.BusinessObjectEvaluated = True
        Me.cboProjects.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProjects.FormattingEnabled = True
        Me.cboProjects.Location = New System.Drawing.Point(104, 59)
        Me.cboProjects.Name = "cboProjects"
        Me.cboProjects.ParentContainer = Me
        ListPopulationSettings1.BusinessObjectType = "SFMessaging.MessageProjectsBO"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"prj_title"})
        ListPopulationSettings1.FormatString = "{0}"
        ListPopulationSettings1.MethodToExecute = "GetAll;"
        ListPopulationSettings1.ValueMember = "prj_pk"
        Me.cboProjects.PopulationDataSourceSettings = ListPopulationSettings1
        Me.cboProjects.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.BusinessObject
        Me.cboProjects.Size = New System.Drawing.Size(255, 21)
        Me.cboProjects.TabIndex = 1
        Me.cboProjects.TopMostItem.TopMostDescription = "<Select Project>"
        Me.cboProjects.TopMostItem.TopMostValue = "0"
        '
        'Label1
        '
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(9, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(89, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Project:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MessageLanguages
        '
        Me.MessageLanguages.ParentContainer = Me
        Me.MessageLanguages.SynchronizingObject = Me
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(583, 591)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.ParentContainer = Me
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(502, 591)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.ParentContainer = Me
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "&Save"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lstItems)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(639, 279)
        Me.ToolStripContainer1.Location = New System.Drawing.Point(3, 28)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(639, 326)
        Me.ToolStripContainer1.TabIndex = 1
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblMessages, Me.ToolStripStatusLabel2, Me.lblTextValues, Me.ToolStripStatusLabel3, Me.lblTotalItems})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(639, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 0
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(66, 17)
        Me.ToolStripStatusLabel1.Text = "Messages:"
        '
        'lblMessages
        '
        Me.lblMessages.Name = "lblMessages"
        Me.lblMessages.Size = New System.Drawing.Size(13, 17)
        Me.lblMessages.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(80, 17)
        Me.ToolStripStatusLabel2.Text = "Text Values:"
        '
        'lblTextValues
        '
        Me.lblTextValues.Name = "lblTextValues"
        Me.lblTextValues.Size = New System.Drawing.Size(13, 17)
        Me.lblTextValues.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(80, 17)
        Me.ToolStripStatusLabel3.Text = "Total Items:"
        '
        'lblTotalItems
        '
        Me.lblTotalItems.Name = "lblTotalItems"
        Me.lblTotalItems.Size = New System.Drawing.Size(13, 17)
        Me.lblTotalItems.Text = "0"
        '
        'lstItems
        '
        Me.lstItems.CausesValidation = False
        Me.lstItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstItems.FullRowSelect = True
        Me.lstItems.HideSelection = False
        Me.lstItems.Location = New System.Drawing.Point(0, 0)
        Me.lstItems.MultiSelect = False
        Me.lstItems.Name = "lstItems"
        Me.lstItems.ParentContainer = Me
        Me.lstItems.PopulateOnFormLoad = MicroFour.StrataFrame.UI.PopulateOnLoadOptions.None
        ListViewPopulationSettings1.BusinessObjectType = "SFMessaging.MessageTranslationItemsBO"
        ListViewPopulationColumn1.FormatString = ""
        ListViewPopulationColumn1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.None
        ListViewPopulationColumn2.FormatString = "N/A"
        ListViewPopulationColumn2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn3.FormatString = "N/A"
        ListViewPopulationColumn3.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationSettings1.FormatColumns.AddRange(New MicroFour.StrataFrame.UI.ListViewPopulationColumn() {ListViewPopulationColumn1, ListViewPopulationColumn2, ListViewPopulationColumn3})
        ListViewPopulationSettings1.FormatString = "{0}"
        ListViewPopulationSettings1.MethodToExecute = "CopyDataFrom;MicroFour.StrataFrame.Business.BusinessLayerBase,MicroFour.StrataFrame.Bu" & _
            "siness.BusinessCloneDataType"
        ListViewPopulationSettings1.ValueMember = "mti_msg_pk"
        Me.lstItems.PopulationDataSourceSettings = ListViewPopulationSettings1
        Me.lstItems.Size = New System.Drawing.Size(639, 279)
        Me.lstItems.SmallImageList = Me.imgIcons
        Me.lstItems.TabIndex = 1
        Me.lstItems.UseCompatibleStateImageBehavior = False
        Me.lstItems.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 24
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Key"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Title / Text"
        Me.ColumnHeader3.Width = 400
        '
        'imgIcons
        '
        Me.imgIcons.ImageStream = CType(resources.GetObject("imgIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcons.Images.SetKeyName(0, "message.png")
        Me.imgIcons.Images.SetKeyName(1, "text.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdMessages, Me.ToolStripSeparator1, Me.cmdTextValues})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(639, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 0
        '
        'cmdMessages
        '
        Me.cmdMessages.Image = CType(resources.GetObject("cmdMessages.Image"), System.Drawing.Image)
        Me.cmdMessages.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdMessages.Name = "cmdMessages"
        Me.cmdMessages.Size = New System.Drawing.Size(106, 22)
        Me.cmdMessages.Text = "Select Messages"
        Me.cmdMessages.ToolTipText = "Add or remove messages from the translation project"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdTextValues
        '
        Me.cmdTextValues.Image = CType(resources.GetObject("cmdTextValues.Image"), System.Drawing.Image)
        Me.cmdTextValues.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTextValues.Name = "cmdTextValues"
        Me.cmdTextValues.Size = New System.Drawing.Size(115, 22)
        Me.cmdTextValues.Text = "Select Text Values"
        Me.cmdTextValues.ToolTipText = "Add or remove text values from the translation project"
        '
        'MessageItems
        '
        Me.MessageItems.ParentContainer = Me
        Me.MessageItems.SynchronizingObject = Me
        '
        'MessageTranslationItems
        '
        Me.MessageTranslationItems.ParentBusinessObject = Me.MessageTranslationProjects
        Me.MessageTranslationItems.ParentContainer = Me
        Me.MessageTranslationItems.SynchronizingObject = Me
        '
        'ItemPicker
        '
        BusinessObjectTranslationItem1.DestinationBusinessObject = "TranslationProjectItemPicker._MessageTranslationItems"
        BusinessObjectTranslationItem1.SourceBusinessObject = "TranslationProjectEditor._MessageTranslationItems"
        BusinessObjectTranslationItem2.DestinationBusinessObject = "TranslationProjectItemPicker._MessageTranslationProjects"
        BusinessObjectTranslationItem2.SourceBusinessObject = "TranslationProjectEditor._MessageTranslationProjects"
        Me.ItemPicker.BusinessObjectTranslations.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem() {BusinessObjectTranslationItem1, BusinessObjectTranslationItem2})
        Me.ItemPicker.ChildForm = "SFMessaging.TranslationProjectItemPicker"
        Me.ItemPicker.ParentForm = Me
        '
        'ThemedContainer1
        '
        Me.ThemedContainer1.BodyBackgroundPrimaryColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ThemedContainer1.BodyBackgroundSecondaryColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedContainer1.CloseButtonStyle = MicroFour.StrataFrame.UI.CloseButtonType.None
        Me.ThemedContainer1.Controls.Add(Me.txtTitle)
        Me.ThemedContainer1.Controls.Add(Me.cboTo)
        Me.ThemedContainer1.Controls.Add(Me.Label1)
        Me.ThemedContainer1.Controls.Add(Me.Label4)
        Me.ThemedContainer1.Controls.Add(Me.cboProjects)
        Me.ThemedContainer1.Controls.Add(Me.cboFrom)
        Me.ThemedContainer1.Controls.Add(Me.Label2)
        Me.ThemedContainer1.Controls.Add(Me.Label3)
        Me.ThemedContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ThemedContainer1.MinimizeBodyBehavior = MicroFour.StrataFrame.UI.MinimizeBodyBehaviorType.HideBody
        Me.ThemedContainer1.Name = "ThemedContainer1"
        Me.ThemedContainer1.ParentContainer = Me
        Me.ThemedContainer1.Size = New System.Drawing.Size(644, 142)
        Me.ThemedContainer1.TabIndex = 8
        Me.ThemedContainer1.Title = "Translation Project Settings"
        Me.ThemedContainer1.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemedContainer1.TitleGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedContainer1.TitlePrimaryColor = System.Drawing.SystemColors.Highlight
        Me.ThemedContainer1.TitleSecondaryColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedContainer1.TitleYOffset = -2
        '
        'ThemedContainer2
        '
        Me.ThemedContainer2.BodyBackgroundPrimaryColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ThemedContainer2.BodyBackgroundSecondaryColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedContainer2.CloseButtonStyle = MicroFour.StrataFrame.UI.CloseButtonType.None
        Me.ThemedContainer2.Controls.Add(Me.ToolStripContainer1)
        Me.ThemedContainer2.Location = New System.Drawing.Point(3, 151)
        Me.ThemedContainer2.MinimizeButtonStyle = MicroFour.StrataFrame.UI.MinimizeButtonType.None
        Me.ThemedContainer2.Name = "ThemedContainer2"
        Me.ThemedContainer2.ParentContainer = Me
        Me.ThemedContainer2.Size = New System.Drawing.Size(644, 356)
        Me.ThemedContainer2.TabIndex = 9
        Me.ThemedContainer2.Title = "Included Keys"
        Me.ThemedContainer2.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemedContainer2.TitleGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedContainer2.TitlePrimaryColor = System.Drawing.SystemColors.Highlight
        Me.ThemedContainer2.TitleSecondaryColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedContainer2.TitleYOffset = -2
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.ThemedContainer1)
        Me.FlowLayoutPanel1.Controls.Add(Me.ThemedContainer2)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(9, 69)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(651, 511)
        Me.FlowLayoutPanel1.TabIndex = 10
        '
        'TranslationProjectEditor
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowSaveChangesMessage = False
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(667, 626)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "TranslationProjectEditor"
        Me.PrimaryBusinessObject = Me.MessageTranslationProjects
        Me.Text = ChrW(160)
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ThemedContainer1.ResumeLayout(False)
        Me.ThemedContainer1.PerformLayout()
        Me.ThemedContainer2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cboProjects As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents cboFrom As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents MessageTranslationProjects As SFMessaging.MessageTranslationProjectsBO
    Friend WithEvents Label3 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtTitle As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents MessageLanguages As SFMessaging.MessageLanguagesBO
    Friend WithEvents cboTo As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents Label4 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cmdSave As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents BrowseDialog1 As MicroFour.StrataFrame.UI.Windows.Forms.BrowseDialog
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lstItems As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdMessages As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdTextValues As System.Windows.Forms.ToolStripButton
    Friend WithEvents MessageItems As SFMessaging.MessageItemsBO
    Friend WithEvents MessageTranslationItems As SFMessaging.MessageTranslationItemsBO
    Friend WithEvents ItemPicker As MicroFour.StrataFrame.UI.Windows.Forms.ChildFormDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblMessages As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTextValues As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTotalItems As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ThemedContainer1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedContainer
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ThemedContainer2 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedContainer
    Friend WithEvents imgIcons As System.Windows.Forms.ImageList
End Class
