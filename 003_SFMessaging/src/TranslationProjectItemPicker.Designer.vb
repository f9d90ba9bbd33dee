<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TranslationProjectItemPicker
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
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListViewPopulationSettings = New MicroFour.StrataFrame.UI.ListViewPopulationSettings()
        Dim ListViewPopulationColumn1 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim ListViewPopulationColumn2 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim ListViewPopulationColumn3 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim ListViewPopulationColumn4 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TranslationProjectItemPicker))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.lstItems = New MicroFour.StrataFrame.UI.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imgIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdMessages = New System.Windows.Forms.ToolStripButton()
        Me.cmdTextValues = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.cmdSelectNone = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.MessageTranslationItems = New MessageTranslationItemsBO(Me.components)
        Me.MessageTranslationProjects = New MessageTranslationProjectsBO(Me.components)
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.tmStart = New System.Windows.Forms.Timer(Me.components)
        Me.MyWaitWindow = New MicroFour.StrataFrame.Messaging.WaitWindow(Me.components)
        Me.cmdSameText = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lstItems)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(789, 518)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 60)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(789, 549)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'lstItems
        '
        Me.lstItems.CausesValidation = False
        Me.lstItems.CheckBoxes = True
        Me.lstItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstItems.FullRowSelect = True
        Me.lstItems.HideSelection = False
        Me.lstItems.Location = New System.Drawing.Point(0, 0)
        Me.lstItems.MultiSelect = False
        Me.lstItems.Name = "lstItems"
        Me.lstItems.ParentContainer = Me
        Me.lstItems.PopulateOnFormLoad = MicroFour.StrataFrame.UI.PopulateOnLoadOptions.Never
        ListPopulationSettings1.BusinessObjectType = "SFMessaging.MessageItemsBO"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"msg_key", "msg_text", "msg_title"})
        ListPopulationSettings1.DropDownFormatString = ""
        ListViewPopulationColumn1.FormatString = ""
        ListViewPopulationColumn1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn2.FormatString = "{0}"
        ListViewPopulationColumn2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn3.FormatString = "N/A"
        ListViewPopulationColumn3.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.PopulatedThroughEvent
        ListViewPopulationColumn4.FormatString = "N/A"
        ListViewPopulationColumn4.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.PopulatedThroughEvent
        ListPopulationSettings1.FormatColumns.AddRange(New MicroFour.StrataFrame.UI.ListViewPopulationColumn() {ListViewPopulationColumn1, ListViewPopulationColumn2, ListViewPopulationColumn3, ListViewPopulationColumn4})
        ListPopulationSettings1.FormatString = "{0}"
        ListPopulationSettings1.MethodToExecute = "FillAll;System.Int32,MicroFour.StrataFrame.Messaging.MessageItemType,System.Int32"
        ListPopulationSettings1.ValueMember = "msg_pk"
        Me.lstItems.PopulationDataSourceSettings = ListPopulationSettings1
        Me.lstItems.Size = New System.Drawing.Size(789, 518)
        Me.lstItems.SmallImageList = Me.imgIcons
        Me.lstItems.TabIndex = 0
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
        Me.ColumnHeader3.Text = "Text"
        Me.ColumnHeader3.Width = 400
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Included In Existing Package"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 175
        '
        'imgIcons
        '
        Me.imgIcons.ImageStream = CType(resources.GetObject("imgIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcons.Images.SetKeyName(0, "text.png")
        Me.imgIcons.Images.SetKeyName(1, "message.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdMessages, Me.cmdTextValues, Me.ToolStripSeparator1, Me.cmdSelectAll, Me.cmdSameText, Me.cmdSelectNone, Me.ToolStripSeparator2, Me.cmdSave, Me.cmdCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(789, 31)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 0
        '
        'cmdMessages
        '
        Me.cmdMessages.CheckOnClick = True
        Me.cmdMessages.Image = CType(resources.GetObject("cmdMessages.Image"), System.Drawing.Image)
        Me.cmdMessages.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdMessages.Name = "cmdMessages"
        Me.cmdMessages.Size = New System.Drawing.Size(86, 28)
        Me.cmdMessages.Text = "Messages"
        Me.cmdMessages.ToolTipText = "Show Messages"
        '
        'cmdTextValues
        '
        Me.cmdTextValues.Checked = True
        Me.cmdTextValues.CheckOnClick = True
        Me.cmdTextValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cmdTextValues.Image = CType(resources.GetObject("cmdTextValues.Image"), System.Drawing.Image)
        Me.cmdTextValues.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTextValues.Name = "cmdTextValues"
        Me.cmdTextValues.Size = New System.Drawing.Size(94, 28)
        Me.cmdTextValues.Text = "Text Values"
        Me.cmdTextValues.ToolTipText = "Show Text Values"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.Image = CType(resources.GetObject("cmdSelectAll.Image"), System.Drawing.Image)
        Me.cmdSelectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.Size = New System.Drawing.Size(83, 28)
        Me.cmdSelectAll.Text = "Select All"
        '
        'cmdSelectNone
        '
        Me.cmdSelectNone.Image = CType(resources.GetObject("cmdSelectNone.Image"), System.Drawing.Image)
        Me.cmdSelectNone.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSelectNone.Name = "cmdSelectNone"
        Me.cmdSelectNone.Size = New System.Drawing.Size(98, 28)
        Me.cmdSelectNone.Text = "Select None"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(72, 28)
        Me.cmdSave.Text = "Accept"
        Me.cmdSave.ToolTipText = "Accepts the changes and closes the dialog"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(71, 28)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.ToolTipText = "Rejects any changes made and closes the dialog"
        '
        'MessageTranslationItems
        '
        Me.MessageTranslationItems.ParentBusinessObject = Me.MessageTranslationProjects
        Me.MessageTranslationItems.ParentContainer = Me
        Me.MessageTranslationItems.SynchronizingObject = Me
        '
        'MessageTranslationProjects
        '
        Me.MessageTranslationProjects.ParentContainer = Me
        Me.MessageTranslationProjects.SynchronizingObject = Me
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = "Select the messages and/or text values that will be included in the translation p" & _
    "ackage."
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.HeaderImage = CType(resources.GetObject("GradientFormHeader1.HeaderImage"), System.Drawing.Image)
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PropertyToLocalize = "Title"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(789, 60)
        Me.GradientFormHeader1.TabIndex = 2
        Me.GradientFormHeader1.TabStop = False
        Me.GradientFormHeader1.Title = "Message and Text Value Selection"
        '
        'tmStart
        '
        Me.tmStart.Interval = 500
        '
        'MyWaitWindow
        '
        Me.MyWaitWindow.AutoSizeForm = True
        Me.MyWaitWindow.DisplayTitle = True
        Me.MyWaitWindow.Message = "Retrieving localization keys, please wait..."
        Me.MyWaitWindow.MessageFont = New System.Drawing.Font("Arial", 9.0!)
        Me.MyWaitWindow.ShowInScreen = False
        Me.MyWaitWindow.SynchronizingObject = Me
        Me.MyWaitWindow.Title = "Loading..."
        Me.MyWaitWindow.TitleFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.MyWaitWindow.WaitWindowLocation = MicroFour.StrataFrame.Messaging.MessagingCardinalPosition.Center
        '
        'cmdSameText
        '
        Me.cmdSameText.Image = CType(resources.GetObject("cmdSameText.Image"), System.Drawing.Image)
        Me.cmdSameText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSameText.Name = "cmdSameText"
        Me.cmdSameText.Size = New System.Drawing.Size(140, 28)
        Me.cmdSameText.Text = "Select w/ Same Text"
        Me.cmdSameText.ToolTipText = "Selects all of the message and text items that have the exact same text.  If the " & _
    "text matches, then the item has not yet been translated"
        '
        'TranslationProjectItemPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowDeleteConfirmation = False
        Me.AutoShowSaveChangesMessage = False
        Me.ClientSize = New System.Drawing.Size(789, 609)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.ErrorProviderBlinkStyle = System.Windows.Forms.ErrorBlinkStyle.BlinkIfDifferentError
        Me.ErrorProviderIconAlignment = System.Windows.Forms.ErrorIconAlignment.MiddleRight
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "TranslationProjectItemPicker"
        Me.PrimaryBusinessObject = Me.MessageTranslationItems
        Me.Text = "" & Global.Microsoft.VisualBasic.ChrW(160)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents lstItems As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgIcons As System.Windows.Forms.ImageList
    Friend WithEvents cmdMessages As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdTextValues As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents MessageTranslationItems As MessageTranslationItemsBO
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSelectNone As System.Windows.Forms.ToolStripButton
    Friend WithEvents MessageTranslationProjects As MessageTranslationProjectsBO
    Friend WithEvents tmStart As System.Windows.Forms.Timer
    Friend WithEvents MyWaitWindow As MicroFour.StrataFrame.Messaging.WaitWindow
    Friend WithEvents cmdSameText As System.Windows.Forms.ToolStripButton
End Class
