<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectOpenDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectOpenDialog))
        Dim ListViewPopulationSettings1 As MicroFour.StrataFrame.UI.ListViewPopulationSettings = New MicroFour.StrataFrame.UI.ListViewPopulationSettings()
        Dim ListViewPopulationColumn1 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim ListViewPopulationColumn2 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.lstProjects = New MicroFour.StrataFrame.UI.Windows.Forms.ListView()
        Me.colIcon = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdOpen = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdNew = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdDelete = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.MessageProjects = New SFMessaging.MessageProjectsBO(Me.components)
        Me.cmdEdit = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel()
        Me.ThemedPanel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.GradientFormHeader1.Size = New System.Drawing.Size(507, 40)
        Me.GradientFormHeader1.TabIndex = 0
        Me.GradientFormHeader1.Title = "Open a Messaging Project"
        Me.GradientFormHeader1.TitleYOffset = 7
        Me.GradientFormHeader1.UseAlternateThemeColors = True
        '
        'lstProjects
        '
        Me.lstProjects.CausesValidation = False
        Me.lstProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colIcon, Me.colName})
        Me.lstProjects.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstProjects.FullRowSelect = True
        Me.lstProjects.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstProjects.HideSelection = False
        Me.lstProjects.Location = New System.Drawing.Point(0, 0)
        Me.lstProjects.MultiSelect = False
        Me.lstProjects.Name = "lstProjects"
        Me.lstProjects.ParentContainer = Me
        ListViewPopulationSettings1.BusinessObjectType = "SFMessaging.MessageProjectsBO"
        ListViewPopulationSettings1.DisplayFieldNames.AddRange(New String() {"prj_title"})
        ListViewPopulationSettings1.DropDownFormatString = ""
        ListViewPopulationColumn1.FormatString = ""
        ListViewPopulationColumn1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.None
        ListViewPopulationColumn2.FormatString = "{0}"
        ListViewPopulationColumn2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.None
        ListViewPopulationSettings1.FormatColumns.AddRange(New MicroFour.StrataFrame.UI.ListViewPopulationColumn() {ListViewPopulationColumn1, ListViewPopulationColumn2})
        ListViewPopulationSettings1.FormatString = "{0}"
        ListViewPopulationSettings1.MethodToExecute = "GetAll;"
        ListViewPopulationSettings1.ValueMember = "prj_pk"
        Me.lstProjects.PopulationDataSourceSettings = ListViewPopulationSettings1
        Me.lstProjects.Size = New System.Drawing.Size(382, 362)
        Me.lstProjects.SmallImageList = Me.imgList
        Me.lstProjects.TabIndex = 0
        Me.lstProjects.UseCompatibleStateImageBehavior = False
        Me.lstProjects.View = System.Windows.Forms.View.Details
        '
        'colIcon
        '
        Me.colIcon.Name = "colIcon"
        Me.colIcon.Text = ""
        Me.colIcon.Width = 24
        '
        'colName
        '
        Me.colName.Name = "colName"
        Me.colName.Text = "Project Name"
        Me.colName.Width = 320
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "message.png")
        Me.imgList.Images.SetKeyName(1, "server_message.png")
        '
        'cmdOpen
        '
        Me.cmdOpen.Enabled = False
        Me.cmdOpen.Location = New System.Drawing.Point(402, 56)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.ParentContainer = Me
        Me.cmdOpen.Size = New System.Drawing.Size(92, 23)
        Me.cmdOpen.TabIndex = 2
        Me.cmdOpen.Text = "&Open"
        '
        'cmdNew
        '
        Me.cmdNew.Location = New System.Drawing.Point(402, 85)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.ParentContainer = Me
        Me.cmdNew.Size = New System.Drawing.Size(92, 23)
        Me.cmdNew.TabIndex = 3
        Me.cmdNew.Text = "&New..."
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(402, 364)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.ParentContainer = Me
        Me.cmdCancel.Size = New System.Drawing.Size(92, 23)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdDelete
        '
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Location = New System.Drawing.Point(402, 142)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.ParentContainer = Me
        Me.cmdDelete.Size = New System.Drawing.Size(92, 23)
        Me.cmdDelete.TabIndex = 5
        Me.cmdDelete.Text = "&Delete"
        '
        'MessageProjects
        '
        Me.MessageProjects.ParentContainer = Me
        Me.MessageProjects.SynchronizingObject = Me
        '
        'cmdEdit
        '
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.Location = New System.Drawing.Point(402, 113)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.ParentContainer = Me
        Me.cmdEdit.Size = New System.Drawing.Size(92, 23)
        Me.cmdEdit.TabIndex = 6
        Me.cmdEdit.Text = "&Edit..."
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.lstProjects)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 40)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.RenderAsSolidBackground = True
        Me.ThemedPanel1.Size = New System.Drawing.Size(507, 362)
        Me.ThemedPanel1.TabIndex = 7
        '
        'ProjectOpenDialog
        '
        Me.AutoDeleteMessage = "Are you sure you wish to delete the selected messaging project?"
        Me.AutoDeleteTitle = "Delete Messaging Project?"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(507, 402)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.Name = "ProjectOpenDialog"
        Me.PrimaryBusinessObject = Me.MessageProjects
        Me.Text = ChrW(160)
        Me.ThemedPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents lstProjects As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents colIcon As System.Windows.Forms.ColumnHeader
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdOpen As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdNew As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents cmdDelete As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents MessageProjects As MessageProjectsBO
    Friend WithEvents cmdEdit As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
End Class
