<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectNewDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectNewDialog))
        Dim BusinessObjectTranslationItem9 As MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem = New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem()
        Dim BusinessObjectTranslationItem10 As MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem = New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem()
        Dim BusinessObjectTranslationItem11 As MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem = New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem()
        Me.MessageProjects = New SFMessaging.MessageProjectsBO(Me.components)
        Me.cmdSave = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.fldOutputPath = New System.Windows.Forms.FolderBrowserDialog()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.MessageLanguages = New SFMessaging.MessageLanguagesBO(Me.components)
        Me.LanguagesForm = New MicroFour.StrataFrame.UI.Windows.Forms.ChildFormDialog(Me.components)
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.ProjectSettingsControl1 = New SFMessaging.ProjectSettingsControl()
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel()
        CType(Me.ProjectSettingsControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MessageProjects
        '
        Me.MessageProjects.ParentContainer = Me
        Me.MessageProjects.SynchronizingObject = Me
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(413, 458)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.ParentContainer = Me
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "&Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(496, 458)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.ParentContainer = Me
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        '
        'fldOutputPath
        '
        Me.fldOutputPath.Description = "Select the output path."
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "environment.png")
        Me.imgList.Images.SetKeyName(1, "environment_ok.png")
        '
        'MessageLanguages
        '
        Me.MessageLanguages.ParentBusinessObject = Me.MessageProjects
        Me.MessageLanguages.ParentContainer = Me
        Me.MessageLanguages.SynchronizingObject = Me
        '
        'LanguagesForm
        '
        BusinessObjectTranslationItem9.DestinationBusinessObject = "ProjectLanguageDialog.MessageLanguages"
        BusinessObjectTranslationItem9.SourceBusinessObject = "ProjectNewDialog.MessageLanguages"
        Me.LanguagesForm.BusinessObjectTranslations.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem() {BusinessObjectTranslationItem9})
        Me.LanguagesForm.ChildForm = "SFMessaging.ProjectLanguageDialog"
        Me.LanguagesForm.ParentForm = Me
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = ""
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.HeaderImage = CType(resources.GetObject("GradientFormHeader1.HeaderImage"), System.Drawing.Image)
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PropertyToLocalize = "Title"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(583, 40)
        Me.GradientFormHeader1.TabIndex = 0
        Me.GradientFormHeader1.TabStop = False
        Me.GradientFormHeader1.Title = "Messaging Project"
        Me.GradientFormHeader1.TitleYOffset = 7
        Me.GradientFormHeader1.UseAlternateThemeColors = True
        '
        'ProjectSettingsControl1
        '
        BusinessObjectTranslationItem10.DestinationBusinessObject = "ProjectSettingsControl._MessageLanguages"
        BusinessObjectTranslationItem10.SourceBusinessObject = "ProjectNewDialog._MessageLanguages"
        BusinessObjectTranslationItem11.DestinationBusinessObject = "ProjectSettingsControl._MessageProjects"
        BusinessObjectTranslationItem11.SourceBusinessObject = "ProjectNewDialog._MessageProjects"
        Me.ProjectSettingsControl1.BOTranslations.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.BusinessObjectTranslationItem() {BusinessObjectTranslationItem10, BusinessObjectTranslationItem11})
        Me.ProjectSettingsControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProjectSettingsControl1.Location = New System.Drawing.Point(0, 0)
        Me.ProjectSettingsControl1.Name = "ProjectSettingsControl1"
        Me.ProjectSettingsControl1.ParentContainer = Me
        Me.ProjectSettingsControl1.Size = New System.Drawing.Size(583, 456)
        Me.ProjectSettingsControl1.TabIndex = 3
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.cmdCancel)
        Me.ThemedPanel1.Controls.Add(Me.cmdSave)
        Me.ThemedPanel1.Controls.Add(Me.ProjectSettingsControl1)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 40)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.RenderAsSolidBackground = True
        Me.ThemedPanel1.Size = New System.Drawing.Size(583, 493)
        Me.ThemedPanel1.TabIndex = 4
        '
        'ProjectNewDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(583, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.ThemedPanel1)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.IncludeInFormUndoType = CType(1, MicroFour.StrataFrame.Business.IncludeInFormTypeOptions)
        Me.Name = "ProjectNewDialog"
        Me.PrimaryBusinessObject = Me.MessageProjects
        Me.Text = ChrW(160)
        CType(Me.ProjectSettingsControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents MessageProjects As SFMessaging.MessageProjectsBO
    Friend WithEvents cmdCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdSave As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents fldOutputPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents colCreated As System.Windows.Forms.ColumnHeader
    Friend WithEvents MessageLanguages As SFMessaging.MessageLanguagesBO
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents LanguagesForm As MicroFour.StrataFrame.UI.Windows.Forms.ChildFormDialog
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents ProjectSettingsControl1 As ProjectSettingsControl
End Class
