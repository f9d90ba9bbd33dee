<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectSettingsControl
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectSettingsControl))
        Me.MessageLanguages = New SFMessaging.MessageLanguagesBO(Me.components)
        Me.MessageProjects = New SFMessaging.MessageProjectsBO(Me.components)
        Me.fldOutputPath = New System.Windows.Forms.FolderBrowserDialog
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.LanguagesForm = New MicroFour.StrataFrame.UI.Windows.Forms.ChildFormDialog(Me.components)
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.lstLanguages = New MicroFour.StrataFrame.UI.Windows.Forms.ListView
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.colIcon = New System.Windows.Forms.ColumnHeader
        Me.colLanguage = New System.Windows.Forms.ColumnHeader
        Me.colCode = New System.Windows.Forms.ColumnHeader
        Me.Created = New System.Windows.Forms.ColumnHeader
        Me.cmdRemove = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.ThemedToolStrip1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedToolStrip
        Me.grpInfo = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.chkInclude = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
        Me.cmdBrowse = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.txtOutputPath = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.txtName = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.ThemedPanel1.SuspendLayout()
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox1.SuspendLayout()
        Me.ThemedToolStrip1.SuspendLayout()
        CType(Me.grpInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpInfo.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MessageLanguages
        '
        Me.MessageLanguages.ManageUIReadOnlyState = False
        Me.MessageLanguages.ParentBusinessObject = Me.MessageProjects
        Me.MessageLanguages.ParentContainer = Me
        Me.MessageLanguages.SynchronizingObject = Me
        '
        'MessageProjects
        '
        Me.MessageProjects.ManageUIReadOnlyState = False
        Me.MessageProjects.ParentContainer = Me
        Me.MessageProjects.SynchronizingObject = Me
        '
        'fldOutputPath
        '
        Me.fldOutputPath.Description = "Select the output path."
        '
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'LanguagesForm
        '
        Dim BusinessObjectTranslationItem1 As MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem = New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem
        BusinessObjectTranslationItem1.DestinationBusinessObject = "ProjectLanguageDialog.MessageLanguages"
        BusinessObjectTranslationItem1.SourceBusinessObject = "ProjectNewDialog.MessageLanguages"
        Me.LanguagesForm.BusinessObjectTranslations.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem() {BusinessObjectTranslationItem1})
        Me.LanguagesForm.ChildForm = "SFMessaging.ProjectLanguageDialog"
        Me.LanguagesForm.ParentForm = Me
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.ThemedGroupBox1)
        Me.ThemedPanel1.Controls.Add(Me.grpInfo)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.RenderAsSolidBackground = True
        Me.ThemedPanel1.Size = New System.Drawing.Size(590, 456)
        Me.ThemedPanel1.TabIndex = 0
        '
        'ThemedGroupBox1
        '
        Me.ThemedGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThemedGroupBox1.Controls.Add(Me.lstLanguages)
        Me.ThemedGroupBox1.Controls.Add(Me.ThemedToolStrip1)
        Me.ThemedGroupBox1.FillBody = False
        Me.ThemedGroupBox1.Location = New System.Drawing.Point(14, 119)
        Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
        Me.ThemedGroupBox1.ParentContainer = Me
        Me.ThemedGroupBox1.Size = New System.Drawing.Size(562, 324)
        Me.ThemedGroupBox1.TabIndex = 3
        Me.ThemedGroupBox1.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Supported
        Me.ThemedGroupBox1.Title = "Languages"
        Me.ThemedGroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Small
        Me.ThemedGroupBox1.TransparentBackground = False
        '
        'lstLanguages
        '
        Me.lstLanguages.AddObject = Me.cmdAdd
        Me.lstLanguages.AutoNavigateToSelectedRecord = True
        Me.lstLanguages.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstLanguages.BusinessObject = Me.MessageProjects
        Me.lstLanguages.CausesValidation = False
        Me.lstLanguages.ChildForm = Me.LanguagesForm
        Me.lstLanguages.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colIcon, Me.colLanguage, Me.colCode, Me.Created})
        Me.lstLanguages.DeleteObject = Me.cmdRemove
        Me.lstLanguages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLanguages.EditObject = Me.cmdEdit
        Me.lstLanguages.FullRowSelect = True
        Me.lstLanguages.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstLanguages.HideSelection = False
        Me.lstLanguages.Location = New System.Drawing.Point(2, 41)
        Me.lstLanguages.MultiSelect = False
        Me.lstLanguages.Name = "lstLanguages"
        Me.lstLanguages.ParentContainer = Me
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListViewPopulationSettings = New MicroFour.StrataFrame.UI.ListViewPopulationSettings
        ListPopulationSettings1.BusinessObjectType = "SFMessaging.MessageLanguagesBO"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"lng_codepage", "lng_created"})
        ListPopulationSettings1.DropDownFormatString = ""
        Dim ListViewPopulationColumn1 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        ListViewPopulationColumn1.FormatString = ""
        ListViewPopulationColumn1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        Dim ListViewPopulationColumn2 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        ListViewPopulationColumn2.FormatString = "N/A"
        ListViewPopulationColumn2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.Event
        Dim ListViewPopulationColumn3 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        ListViewPopulationColumn3.FormatString = "{0}"
        ListViewPopulationColumn3.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        Dim ListViewPopulationColumn4 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn
        ListViewPopulationColumn4.FormatString = "{1}"
        ListViewPopulationColumn4.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormattedString
        ListPopulationSettings1.FormatColumns.AddRange(New MicroFour.StrataFrame.UI.ListViewPopulationColumn() {ListViewPopulationColumn1, ListViewPopulationColumn2, ListViewPopulationColumn3, ListViewPopulationColumn4})
        ListPopulationSettings1.FormatString = "{0}"
        ListPopulationSettings1.MethodToExecute = "CopyDataFrom;MicroFour.StrataFrame.Business.BusinessLayerBase,MicroFour.StrataFrame.Business.BusinessCloneDataType"
        ListPopulationSettings1.ValueMember = "lng_pk"
        Me.lstLanguages.PopulationDataSourceSettings = ListPopulationSettings1
        Me.lstLanguages.Size = New System.Drawing.Size(558, 281)
        Me.lstLanguages.SmallImageList = Me.imgList
        Me.lstLanguages.TabIndex = 1
        Me.lstLanguages.UseCompatibleStateImageBehavior = False
        Me.lstLanguages.View = System.Windows.Forms.View.Details
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(49, 22)
        Me.cmdAdd.Text = "Add"
        '
        'colIcon
        '
        Me.colIcon.Name = "colIcon"
        Me.colIcon.Text = ""
        Me.colIcon.Width = 24
        '
        'colLanguage
        '
        Me.colLanguage.Name = "colLanguage"
        Me.colLanguage.Text = "Language"
        Me.colLanguage.Width = 271
        '
        'colCode
        '
        Me.colCode.Name = "colCode"
        Me.colCode.Text = "Region Code"
        Me.colCode.Width = 80
        '
        'Created
        '
        Me.Created.Name = "Created"
        Me.Created.Text = "Created"
        Me.Created.Width = 153
        '
        'cmdRemove
        '
        Me.cmdRemove.Image = CType(resources.GetObject("cmdRemove.Image"), System.Drawing.Image)
        Me.cmdRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(70, 22)
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.ToolTipText = "Remove the selected language from the project"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(47, 22)
        Me.cmdEdit.Text = "Edit"
        '
        'ThemedToolStrip1
        '
        Me.ThemedToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ThemedToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdRemove})
        Me.ThemedToolStrip1.Location = New System.Drawing.Point(2, 16)
        Me.ThemedToolStrip1.Name = "ThemedToolStrip1"
        Me.ThemedToolStrip1.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.ThemedToolStrip1.Size = New System.Drawing.Size(558, 25)
        Me.ThemedToolStrip1.TabIndex = 0
        Me.ThemedToolStrip1.Text = "ThemedToolStrip1"
        '
        'grpInfo
        '
        Me.grpInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpInfo.Controls.Add(Me.chkInclude)
        Me.grpInfo.Controls.Add(Me.cmdBrowse)
        Me.grpInfo.Controls.Add(Me.txtOutputPath)
        Me.grpInfo.Controls.Add(Me.Label2)
        Me.grpInfo.Controls.Add(Me.txtName)
        Me.grpInfo.Controls.Add(Me.Label1)
        Me.grpInfo.FillBody = False
        Me.grpInfo.Location = New System.Drawing.Point(14, 9)
        Me.grpInfo.Name = "grpInfo"
        Me.grpInfo.ParentContainer = Me
        Me.grpInfo.Size = New System.Drawing.Size(562, 104)
        Me.grpInfo.TabIndex = 2
        Me.grpInfo.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Supported
        Me.grpInfo.Title = "General"
        Me.grpInfo.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Small
        Me.grpInfo.TransparentBackground = False
        '
        'chkInclude
        '
        Me.chkInclude.AutoSize = True
        Me.chkInclude.BindingField = "prj_includecommon"
        Me.chkInclude.BusinessObject = Me.MessageProjects
        Me.chkInclude.BusinessObjectEvaluated = True
        Me.chkInclude.Location = New System.Drawing.Point(86, 76)
        Me.chkInclude.Name = "chkInclude"
        Me.chkInclude.ParentContainer = Me
        Me.chkInclude.Size = New System.Drawing.Size(158, 17)
        Me.chkInclude.TabIndex = 11
        Me.chkInclude.Text = "Include Common Repository"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowse.Location = New System.Drawing.Point(519, 44)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.ParentContainer = Me
        Me.cmdBrowse.Size = New System.Drawing.Size(26, 23)
        Me.cmdBrowse.TabIndex = 10
        Me.cmdBrowse.TabStop = False
        Me.cmdBrowse.Text = "..."
        '
        'txtOutputPath
        '
        Me.txtOutputPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutputPath.BindingEditable = True
        Me.txtOutputPath.BindingField = "prj_outputpath"
        Me.txtOutputPath.BusinessObject = Me.MessageProjects
        Me.txtOutputPath.BusinessObjectEvaluated = True
        Me.txtOutputPath.Location = New System.Drawing.Point(86, 45)
        Me.txtOutputPath.Name = "txtOutputPath"
        Me.txtOutputPath.Size = New System.Drawing.Size(427, 20)
        Me.txtOutputPath.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.Location = New System.Drawing.Point(9, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Output Path:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.BindingEditable = True
        Me.txtName.BindingField = "prj_title"
        Me.txtName.BusinessObject = Me.MessageProjects
        Me.txtName.BusinessObjectEvaluated = True
        Me.txtName.Location = New System.Drawing.Point(86, 19)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(459, 20)
        Me.txtName.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(9, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProjectSettingsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ThemedPanel1)
        Me.Name = "ProjectSettingsControl"
        Me.Size = New System.Drawing.Size(590, 456)
        Me.ThemedPanel1.ResumeLayout(False)
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.ThemedGroupBox1.PerformLayout()
        Me.ThemedToolStrip1.ResumeLayout(False)
        Me.ThemedToolStrip1.PerformLayout()
        CType(Me.grpInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpInfo.ResumeLayout(False)
        Me.grpInfo.PerformLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MessageLanguages As SFMessaging.MessageLanguagesBO
    Friend WithEvents MessageProjects As SFMessaging.MessageProjectsBO
    Friend WithEvents fldOutputPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents LanguagesForm As MicroFour.StrataFrame.UI.Windows.Forms.ChildFormDialog
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents grpInfo As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents chkInclude As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents cmdBrowse As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents txtOutputPath As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtName As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents ThemedGroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents ThemedToolStrip1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstLanguages As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents colIcon As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLanguage As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents CreatedColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents Created As System.Windows.Forms.ColumnHeader

End Class
