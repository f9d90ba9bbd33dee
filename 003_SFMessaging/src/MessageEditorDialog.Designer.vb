<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageEditorDialog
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageEditorDialog))
        Dim ListViewPopulationSettings1 As MicroFour.StrataFrame.UI.ListViewPopulationSettings = New MicroFour.StrataFrame.UI.ListViewPopulationSettings
        Dim ListViewPopulationColumn1 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn2 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn3 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn4 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn5 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn6 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn7 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Me.grdHeader = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.tsMessageEditor = New System.Windows.Forms.ToolStrip
        Me.cmdPackage = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdNew = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdCopy = New System.Windows.Forms.ToolStripButton
        Me.cmdPaste = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.lblFilter = New System.Windows.Forms.ToolStripLabel
        Me.cboTitleFilter = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdProperties = New System.Windows.Forms.ToolStripButton
        Me.cmMessages = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiCopyKeyName = New System.Windows.Forms.ToolStripMenuItem
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.MessageProjects = New SFMessaging.MessageProjectsBO(Me.components)
        Me.MessageItems = New SFMessaging.MessageItemsBO(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.tvType = New System.Windows.Forms.TreeView
        Me.lstMessages = New MicroFour.StrataFrame.UI.Windows.Forms.ListView
        Me.colIcon = New System.Windows.Forms.ColumnHeader
        Me.colMessageKey = New System.Windows.Forms.ColumnHeader
        Me.colEvent = New System.Windows.Forms.ColumnHeader
        Me.colFunction = New System.Windows.Forms.ColumnHeader
        Me.colTitle = New System.Windows.Forms.ColumnHeader
        Me.colCreated = New System.Windows.Forms.ColumnHeader
        Me.colModified = New System.Windows.Forms.ColumnHeader
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblCurrentTitle = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblCurrentCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.MessageLanguages = New SFMessaging.MessageLanguagesBO(Me.components)
        Me.tsMessageEditor.SuspendLayout()
        Me.cmMessages.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdHeader
        '
        Me.grdHeader.DetailText = "Create and maintain the localization messages for the current project below."
        Me.grdHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdHeader.HeaderImage = CType(resources.GetObject("grdHeader.HeaderImage"), System.Drawing.Image)
        Me.grdHeader.Location = New System.Drawing.Point(0, 0)
        Me.grdHeader.Name = "grdHeader"
        Me.grdHeader.PropertyToLocalize = "Title"
        Me.grdHeader.Size = New System.Drawing.Size(855, 60)
        Me.grdHeader.TabIndex = 0
        Me.grdHeader.TabStop = False
        Me.grdHeader.Title = "Localization Message Editor"
        '
        'tsMessageEditor
        '
        Me.tsMessageEditor.AllowMerge = False
        Me.tsMessageEditor.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMessageEditor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPackage, Me.ToolStripSeparator5, Me.cmdNew, Me.cmdEdit, Me.cmdDelete, Me.ToolStripSeparator2, Me.cmdCopy, Me.cmdPaste, Me.ToolStripSeparator6, Me.lblFilter, Me.cboTitleFilter, Me.ToolStripSeparator1, Me.cmdProperties})
        Me.tsMessageEditor.Location = New System.Drawing.Point(0, 60)
        Me.tsMessageEditor.Name = "tsMessageEditor"
        Me.tsMessageEditor.Size = New System.Drawing.Size(855, 25)
        Me.tsMessageEditor.TabIndex = 1
        Me.tsMessageEditor.Text = "ToolStrip1"
        '
        'cmdPackage
        '
        Me.cmdPackage.Image = CType(resources.GetObject("cmdPackage.Image"), System.Drawing.Image)
        Me.cmdPackage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPackage.Name = "cmdPackage"
        Me.cmdPackage.Size = New System.Drawing.Size(94, 22)
        Me.cmdPackage.Text = "Generate XML"
        Me.cmdPackage.ToolTipText = "Package the localization project for application use"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'cmdNew
        '
        Me.cmdNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
        Me.cmdNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(23, 22)
        Me.cmdNew.Text = "New"
        Me.cmdNew.ToolTipText = "Add a new localization message"
        '
        'cmdEdit
        '
        Me.cmdEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(23, 22)
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.ToolTipText = "Edit the selected localization message"
        '
        'cmdDelete
        '
        Me.cmdDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(23, 22)
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.ToolTipText = "Delete the selected localization message."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdCopy
        '
        Me.cmdCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdCopy.Image = CType(resources.GetObject("cmdCopy.Image"), System.Drawing.Image)
        Me.cmdCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(23, 22)
        Me.cmdCopy.ToolTipText = "Copy the selected message"
        '
        'cmdPaste
        '
        Me.cmdPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdPaste.Image = CType(resources.GetObject("cmdPaste.Image"), System.Drawing.Image)
        Me.cmdPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPaste.Name = "cmdPaste"
        Me.cmdPaste.Size = New System.Drawing.Size(23, 22)
        Me.cmdPaste.ToolTipText = "Paste message"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'lblFilter
        '
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(36, 22)
        Me.lblFilter.Text = "Titles:"
        '
        'cboTitleFilter
        '
        Me.cboTitleFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitleFilter.DropDownWidth = 400
        Me.cboTitleFilter.MaxDropDownItems = 15
        Me.cboTitleFilter.Name = "cboTitleFilter"
        Me.cboTitleFilter.Size = New System.Drawing.Size(200, 25)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdProperties
        '
        Me.cmdProperties.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdProperties.Image = CType(resources.GetObject("cmdProperties.Image"), System.Drawing.Image)
        Me.cmdProperties.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdProperties.Name = "cmdProperties"
        Me.cmdProperties.Size = New System.Drawing.Size(23, 22)
        Me.cmdProperties.ToolTipText = "Project Properties"
        '
        'cmMessages
        '
        Me.cmMessages.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiAdd, Me.cmiEdit, Me.ToolStripSeparator4, Me.cmiDelete, Me.ToolStripSeparator3, Me.cmiCopy, Me.cmiPaste, Me.ToolStripSeparator7, Me.cmiCopyKeyName})
        Me.cmMessages.Name = "cmMessages"
        Me.cmMessages.Size = New System.Drawing.Size(193, 176)
        '
        'cmiAdd
        '
        Me.cmiAdd.Image = CType(resources.GetObject("cmiAdd.Image"), System.Drawing.Image)
        Me.cmiAdd.Name = "cmiAdd"
        Me.cmiAdd.Size = New System.Drawing.Size(192, 22)
        Me.cmiAdd.Text = "&New Entry..."
        '
        'cmiEdit
        '
        Me.cmiEdit.Image = CType(resources.GetObject("cmiEdit.Image"), System.Drawing.Image)
        Me.cmiEdit.Name = "cmiEdit"
        Me.cmiEdit.Size = New System.Drawing.Size(192, 22)
        Me.cmiEdit.Text = "&Edit"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(189, 6)
        '
        'cmiDelete
        '
        Me.cmiDelete.Image = CType(resources.GetObject("cmiDelete.Image"), System.Drawing.Image)
        Me.cmiDelete.Name = "cmiDelete"
        Me.cmiDelete.Size = New System.Drawing.Size(192, 22)
        Me.cmiDelete.Text = "&Delete"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        '
        'cmiCopy
        '
        Me.cmiCopy.Image = CType(resources.GetObject("cmiCopy.Image"), System.Drawing.Image)
        Me.cmiCopy.Name = "cmiCopy"
        Me.cmiCopy.Size = New System.Drawing.Size(192, 22)
        Me.cmiCopy.Text = "&Copy"
        '
        'cmiPaste
        '
        Me.cmiPaste.Image = CType(resources.GetObject("cmiPaste.Image"), System.Drawing.Image)
        Me.cmiPaste.Name = "cmiPaste"
        Me.cmiPaste.Size = New System.Drawing.Size(192, 22)
        Me.cmiPaste.Text = "&Paste"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(189, 6)
        '
        'cmiCopyKeyName
        '
        Me.cmiCopyKeyName.Name = "cmiCopyKeyName"
        Me.cmiCopyKeyName.Size = New System.Drawing.Size(192, 22)
        Me.cmiCopyKeyName.Text = "Copy &Key to Clipboard"
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "message.png")
        Me.imgList.Images.SetKeyName(1, "text.png")
        Me.imgList.Images.SetKeyName(2, "environment.png")
        Me.imgList.Images.SetKeyName(3, "environment_ok.png")
        '
        'MessageProjects
        '
        Me.MessageProjects.ParentContainer = Me
        Me.MessageProjects.SynchronizingObject = Me
        '
        'MessageItems
        '
        Me.MessageItems.ParentContainer = Me
        Me.MessageItems.SynchronizingObject = Me
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 85)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvType)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lstMessages)
        Me.SplitContainer1.Panel2.Controls.Add(Me.StatusStrip1)
        Me.SplitContainer1.Size = New System.Drawing.Size(855, 459)
        Me.SplitContainer1.SplitterDistance = 171
        Me.SplitContainer1.TabIndex = 2
        Me.SplitContainer1.Text = "SplitContainer1"
        '
        'tvType
        '
        Me.tvType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvType.FullRowSelect = True
        Me.tvType.HideSelection = False
        Me.tvType.ImageIndex = 0
        Me.tvType.ImageList = Me.imgList
        Me.tvType.Location = New System.Drawing.Point(0, 0)
        Me.tvType.Name = "tvType"
        Me.tvType.SelectedImageIndex = 0
        Me.tvType.Size = New System.Drawing.Size(171, 459)
        Me.tvType.TabIndex = 0
        '
        'lstMessages
        '
        Me.lstMessages.CausesValidation = False
        Me.lstMessages.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colIcon, Me.colMessageKey, Me.colEvent, Me.colFunction, Me.colTitle, Me.colCreated, Me.colModified})
        Me.lstMessages.ContextMenuStrip = Me.cmMessages
        Me.lstMessages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMessages.FullRowSelect = True
        Me.lstMessages.HideSelection = False
        Me.lstMessages.Location = New System.Drawing.Point(0, 0)
        Me.lstMessages.MultiSelect = False
        Me.lstMessages.Name = "lstMessages"
        Me.lstMessages.ParentContainer = Me
        ListViewPopulationSettings1.BusinessObjectType = "SFMessaging.MessageItemsBO"
        ListViewPopulationSettings1.DisplayFieldNames.AddRange(New String() {"msg_key", "msg_event", "msg_function", "msg_title", "msg_created", "msg_modified"})
        ListViewPopulationColumn1.FormatString = ""
        ListViewPopulationColumn1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn2.FormatString = "{0}"
        ListViewPopulationColumn2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn3.FormatString = "{1}"
        ListViewPopulationColumn3.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn4.FormatString = "N/A"
        ListViewPopulationColumn4.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.PopulatedThroughEvent
        ListViewPopulationColumn5.FormatString = "{3}"
        ListViewPopulationColumn5.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn6.FormatString = "{4}"
        ListViewPopulationColumn6.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn7.FormatString = "{5}"
        ListViewPopulationColumn7.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationSettings1.FormatColumns.AddRange(New MicroFour.StrataFrame.UI.ListViewPopulationColumn() {ListViewPopulationColumn1, ListViewPopulationColumn2, ListViewPopulationColumn3, ListViewPopulationColumn4, ListViewPopulationColumn5, ListViewPopulationColumn6, ListViewPopulationColumn7})
        ListViewPopulationSettings1.FormatString = "{0}"
        ListViewPopulationSettings1.MethodToExecute = "FillAll;System.Int32, MicroFour.StrataFrame.Messaging.MessageItemType"
        ListViewPopulationSettings1.ValueMember = "msg_pk"
        Me.lstMessages.PopulationDataSourceSettings = ListViewPopulationSettings1
        Me.lstMessages.Size = New System.Drawing.Size(680, 437)
        Me.lstMessages.SmallImageList = Me.imgList
        Me.lstMessages.TabIndex = 3
        Me.lstMessages.UseCompatibleStateImageBehavior = False
        Me.lstMessages.View = System.Windows.Forms.View.Details
        '
        'colIcon
        '
        Me.colIcon.Name = "colIcon"
        Me.colIcon.Text = ""
        Me.colIcon.Width = 24
        '
        'colMessageKey
        '
        Me.colMessageKey.Name = "colMessageKey"
        Me.colMessageKey.Text = "Key"
        Me.colMessageKey.Width = 150
        '
        'colEvent
        '
        Me.colEvent.Name = "colEvent"
        Me.colEvent.Text = "Event ID"
        Me.colEvent.Width = 80
        '
        'colFunction
        '
        Me.colFunction.Name = "colFunction"
        Me.colFunction.Text = "Function"
        Me.colFunction.Width = 110
        '
        'colTitle
        '
        Me.colTitle.Name = "colTitle"
        Me.colTitle.Text = "Title"
        Me.colTitle.Width = 180
        '
        'colCreated
        '
        Me.colCreated.Name = "colCreated"
        Me.colCreated.Text = "Created"
        Me.colCreated.Width = 140
        '
        'colModified
        '
        Me.colModified.Name = "colModified"
        Me.colModified.Text = "Modified"
        Me.colModified.Width = 140
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AllowMerge = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCurrentTitle, Me.lblCurrentCount})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 437)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(680, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblCurrentTitle
        '
        Me.lblCurrentTitle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lblCurrentTitle.Name = "lblCurrentTitle"
        Me.lblCurrentTitle.Size = New System.Drawing.Size(58, 17)
        Me.lblCurrentTitle.Text = "Messages:"
        '
        'lblCurrentCount
        '
        Me.lblCurrentCount.Name = "lblCurrentCount"
        Me.lblCurrentCount.Size = New System.Drawing.Size(13, 17)
        Me.lblCurrentCount.Text = "0"
        '
        'MessageLanguages
        '
        Me.MessageLanguages.ParentBusinessObject = Me.MessageProjects
        Me.MessageLanguages.ParentContainer = Me
        Me.MessageLanguages.SynchronizingObject = Me
        '
        'MessageEditorDialog
        '
        Me.AutoDeleteMessage = "Are you sure you wish to delete the selected localization message?"
        Me.AutoDeleteTitle = "Delete Message?"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 544)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tsMessageEditor)
        Me.Controls.Add(Me.grdHeader)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MessageEditorDialog"
        Me.PrimaryBusinessObject = Me.MessageProjects
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Text = "Project Name Here..."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tsMessageEditor.ResumeLayout(False)
        Me.tsMessageEditor.PerformLayout()
        Me.cmMessages.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdHeader As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents cmdNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MessageProjects As SFMessaging.MessageProjectsBO
    Friend WithEvents tsMessageEditor As System.Windows.Forms.ToolStrip
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents MessageItems As SFMessaging.MessageItemsBO
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmMessages As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPackage As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmiCopyKeyName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tvType As System.Windows.Forms.TreeView
    Friend WithEvents lstMessages As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents colIcon As System.Windows.Forms.ColumnHeader
    Friend WithEvents colMessageKey As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEvent As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFunction As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCreated As System.Windows.Forms.ColumnHeader
    Friend WithEvents colModified As System.Windows.Forms.ColumnHeader
    Friend WithEvents MessageLanguages As SFMessaging.MessageLanguagesBO
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblCurrentTitle As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblCurrentCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmiAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboTitleFilter As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblFilter As System.Windows.Forms.ToolStripLabel
End Class
