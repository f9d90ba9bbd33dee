<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TranslationProjectMaintenance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TranslationProjectMaintenance))
        Dim ListViewPopulationSettings1 As MicroFour.StrataFrame.UI.ListViewPopulationSettings = New MicroFour.StrataFrame.UI.ListViewPopulationSettings
        Dim ListViewPopulationColumn1 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn2 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn3 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Dim ListViewPopulationColumn4 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.lstProjects = New MicroFour.StrataFrame.UI.Windows.Forms.ListView
        Me.colIcon = New System.Windows.Forms.ColumnHeader
        Me.colTitle = New System.Windows.Forms.ColumnHeader
        Me.colLanguageFrom = New System.Windows.Forms.ColumnHeader
        Me.colLanguageTo = New System.Windows.Forms.ColumnHeader
        Me.imgIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdExport = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.MessageTranslationProjects = New MessageTranslationProjectsBO(Me.components)
        Me.MessageTranslationItems = New MessageTranslationItemsBO(Me.components)
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = "Create and maintain translation projects below. "
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.HeaderImage = CType(resources.GetObject("GradientFormHeader1.HeaderImage"), System.Drawing.Image)
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.PropertyToLocalize = "Title"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(691, 60)
        Me.GradientFormHeader1.TabIndex = 0
        Me.GradientFormHeader1.TabStop = False
        Me.GradientFormHeader1.Title = "Translation Project Maintenance"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lstProjects)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(691, 427)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 60)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(691, 452)
        Me.ToolStripContainer1.TabIndex = 1
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'lstProjects
        '
        Me.lstProjects.CausesValidation = False
        Me.lstProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colIcon, Me.colTitle, Me.colLanguageFrom, Me.colLanguageTo})
        Me.lstProjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstProjects.FullRowSelect = True
        Me.lstProjects.HideSelection = False
        Me.lstProjects.Location = New System.Drawing.Point(0, 0)
        Me.lstProjects.MultiSelect = False
        Me.lstProjects.Name = "lstProjects"
        Me.lstProjects.ParentContainer = Me
        ListViewPopulationSettings1.BusinessObjectType = "SFMessaging.MessageTranslationProjectsBO"
        ListViewPopulationSettings1.DisplayFieldNames.AddRange(New String() {"mtp_title"})
        ListViewPopulationColumn1.FormatString = ""
        ListViewPopulationColumn1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn2.FormatString = "{0}"
        ListViewPopulationColumn2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListViewPopulationColumn3.FormatString = "N/A"
        ListViewPopulationColumn3.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.PopulatedThroughEvent
        ListViewPopulationColumn4.FormatString = "N/A"
        ListViewPopulationColumn4.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.PopulatedThroughEvent
        ListViewPopulationSettings1.FormatColumns.AddRange(New MicroFour.StrataFrame.UI.ListViewPopulationColumn() {ListViewPopulationColumn1, ListViewPopulationColumn2, ListViewPopulationColumn3, ListViewPopulationColumn4})
        ListViewPopulationSettings1.FormatString = "{0}"
        ListViewPopulationSettings1.MethodToExecute = "CopyDataFrom;MicroFour.StrataFrame.Business.BusinessLayerBase,MicroFour.StrataFrame.Bu" & _
            "siness.BusinessCloneDataType"
        ListViewPopulationSettings1.ValueMember = "mtp_pk"
        Me.lstProjects.PopulationDataSourceSettings = ListViewPopulationSettings1
        Me.lstProjects.Size = New System.Drawing.Size(691, 427)
        Me.lstProjects.SmallImageList = Me.imgIcons
        Me.lstProjects.TabIndex = 0
        Me.lstProjects.UseCompatibleStateImageBehavior = False
        Me.lstProjects.View = System.Windows.Forms.View.Details
        '
        'colIcon
        '
        Me.colIcon.Text = ""
        Me.colIcon.Width = 24
        '
        'colTitle
        '
        Me.colTitle.Text = "Title"
        Me.colTitle.Width = 300
        '
        'colLanguageFrom
        '
        Me.colLanguageFrom.Text = "From"
        Me.colLanguageFrom.Width = 150
        '
        'colLanguageTo
        '
        Me.colLanguageTo.Text = "To"
        Me.colLanguageTo.Width = 150
        '
        'imgIcons
        '
        Me.imgIcons.ImageStream = CType(resources.GetObject("imgIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcons.Images.SetKeyName(0, "package.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExport, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdDelete})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(691, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 0
        '
        'cmdExport
        '
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(102, 22)
        Me.cmdExport.Text = "Export Package"
        Me.cmdExport.ToolTipText = "Export selected project to a translation package"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(46, 22)
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.ToolTipText = "Create a new translation project"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(45, 22)
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.ToolTipText = "Modify the selected translation project"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(58, 22)
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.ToolTipText = "Delete the selected translation project"
        '
        'MessageTranslationProjects
        '
        Me.MessageTranslationProjects.ParentContainer = Me
        Me.MessageTranslationProjects.SynchronizingObject = Me
        '
        'MessageTranslationItems
        '
        Me.MessageTranslationItems.ParentBusinessObject = Me.MessageTranslationProjects
        Me.MessageTranslationItems.ParentContainer = Me
        Me.MessageTranslationItems.SynchronizingObject = Me
        '
        'TranslationProjectMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 512)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.Name = "TranslationProjectMaintenance"
        Me.PrimaryBusinessObject = Me.MessageTranslationProjects
        Me.Text = ChrW(160)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstProjects As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents colIcon As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLanguageFrom As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLanguageTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents MessageTranslationProjects As MessageTranslationProjectsBO
    Friend WithEvents MessageTranslationItems As MessageTranslationItemsBO
    Friend WithEvents imgIcons As System.Windows.Forms.ImageList
    Friend WithEvents cmdExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
