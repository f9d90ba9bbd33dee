<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TranslationImportPackage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TranslationImportPackage))
        Dim DetailWindowItem1 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem2 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim ProgressIndicatorItem1 As MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem = New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem()
        Dim ProgressIndicatorItem2 As MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem = New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem()
        Dim ProgressIndicatorItem3 As MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem = New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem()
        Dim ProgressIndicatorItem4 As MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem = New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem()
        Me.WizardControl1 = New MicroFour.StrataFrame.UI.Windows.Forms.WizardControl()
        Me.PageComplete = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.ThemedGroupBox4 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.tdComplete = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedDetailWindow()
        Me.lblCompleteTitle = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.PageWelcome = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.PageSettings = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.piExport = New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicator()
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.Button1 = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.txtPackageFile = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.PageExporting = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.ThemedGroupBox3 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.prgProgress = New System.Windows.Forms.ProgressBar()
        Me.lblMessage = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label6 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.MessageItems = New SFMessaging.MessageItemsBO(Me.components)
        Me.imgHeaders = New System.Windows.Forms.ImageList(Me.components)
        Me.bwWork = New System.ComponentModel.BackgroundWorker()
        Me.PackageFile = New System.Windows.Forms.OpenFileDialog()
        Me.MessageItemsForTranslations = New SFMessaging.MessageItemsForTranslationsBO(Me.components)
        Me.tmRules = New System.Windows.Forms.Timer(Me.components)
        Me.grpBroken = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstRules = New System.Windows.Forms.ListView()
        Me.WizardControl1.SuspendLayout()
        Me.PageComplete.SuspendLayout()
        Me.ThemedGroupBox4.SuspendLayout()
        Me.PageWelcome.SuspendLayout()
        Me.PageSettings.SuspendLayout()
        Me.ThemedGroupBox1.SuspendLayout()
        Me.PageExporting.SuspendLayout()
        Me.ThemedGroupBox3.SuspendLayout()
        Me.grpBroken.SuspendLayout()
        Me.SuspendLayout()
        '
        'WizardControl1
        '
        Me.WizardControl1.Controls.Add(Me.PageComplete)
        Me.WizardControl1.Controls.Add(Me.PageWelcome)
        Me.WizardControl1.Controls.Add(Me.PageSettings)
        Me.WizardControl1.Controls.Add(Me.PageExporting)
        Me.WizardControl1.DefaultHeaderImage = CType(resources.GetObject("WizardControl1.DefaultHeaderImage"), System.Drawing.Image)
        Me.WizardControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl1.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl1.Name = "WizardControl1"
        Me.WizardControl1.PageCollection.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage() {Me.PageWelcome, Me.PageSettings, Me.PageExporting, Me.PageComplete})
        Me.WizardControl1.ParentContainer = Me
        Me.WizardControl1.ProgressIndicatorInstance = Me.piExport
        Me.WizardControl1.ProgressIndicatorLeft = 4
        Me.WizardControl1.ProgressIndicatorTop = 6
        Me.WizardControl1.ShowHelpButton = False
        Me.WizardControl1.ShowPageNumbersInDesigner = True
        Me.WizardControl1.Size = New System.Drawing.Size(669, 471)
        Me.WizardControl1.TabIndex = 0
        '
        'PageComplete
        '
        Me.PageComplete.Controls.Add(Me.grpBroken)
        Me.PageComplete.Controls.Add(Me.ThemedGroupBox4)
        Me.PageComplete.Controls.Add(Me.lblCompleteTitle)
        Me.PageComplete.DisplayStyle = MicroFour.StrataFrame.UI.WizardPageDisplayStyle.Aero7
        Me.PageComplete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageComplete.GradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.PageComplete.Location = New System.Drawing.Point(0, 0)
        Me.PageComplete.Name = "PageComplete"
        Me.PageComplete.PageDescription = "Complete"
        Me.PageComplete.PageType = MicroFour.StrataFrame.UI.WizardPageType.ExtInterior
        Me.PageComplete.ParentContainer = Me
        Me.PageComplete.ProgressIndicatorItemKey = "Complete"
        Me.PageComplete.PropertyToLocalize = "HeaderTitle"
        Me.PageComplete.SeparatorGradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.PageComplete.SeparatorGradientEnd = System.Drawing.SystemColors.MenuHighlight
        Me.PageComplete.Size = New System.Drawing.Size(669, 426)
        Me.PageComplete.TabIndex = 0
        Me.PageComplete.WatermarkAlignment = System.Drawing.ContentAlignment.TopRight
        Me.PageComplete.WatermarkImage = CType(resources.GetObject("PageComplete.WatermarkImage"), System.Drawing.Image)
        Me.PageComplete.WelcomePageImage = CType(resources.GetObject("PageComplete.WelcomePageImage"), System.Drawing.Image)
        '
        'ThemedGroupBox4
        '
        Me.ThemedGroupBox4.Controls.Add(Me.tdComplete)
        Me.ThemedGroupBox4.Location = New System.Drawing.Point(170, 87)
        Me.ThemedGroupBox4.Name = "ThemedGroupBox4"
        Me.ThemedGroupBox4.ParentContainer = Me
        Me.ThemedGroupBox4.Size = New System.Drawing.Size(492, 142)
        Me.ThemedGroupBox4.TabIndex = 6
        Me.ThemedGroupBox4.Title = "Export Results"
        Me.ThemedGroupBox4.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox4.TitleHeadingGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedGroupBox4.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Heading
        Me.ThemedGroupBox4.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ThemedGroupBox4.TitleXOffset = 5
        '
        'tdComplete
        '
        Me.tdComplete.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DetailWindowItem1.Description = "Import Result:"
        DetailWindowItem1.Name = "Result"
        DetailWindowItem1.Value = "Success"
        DetailWindowItem1.ValueBold = True
        DetailWindowItem1.ValueColor = System.Drawing.Color.DarkGreen
        DetailWindowItem2.Description = "Keys Imported:"
        DetailWindowItem2.Name = "KeysImported"
        DetailWindowItem2.Value = "0"
        Me.tdComplete.Items.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem() {DetailWindowItem1, DetailWindowItem2})
        Me.tdComplete.Location = New System.Drawing.Point(8, 27)
        Me.tdComplete.Name = "tdComplete"
        Me.tdComplete.ParentContainer = Me
        Me.tdComplete.Size = New System.Drawing.Size(477, 95)
        Me.tdComplete.TabIndex = 0
        Me.tdComplete.Text = "ThemedDetailWindow1"
        '
        'lblCompleteTitle
        '
        Me.lblCompleteTitle.AutoSize = True
        Me.lblCompleteTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblCompleteTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompleteTitle.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblCompleteTitle.IgnoreManageReadOnlyState = True
        Me.lblCompleteTitle.Location = New System.Drawing.Point(167, 12)
        Me.lblCompleteTitle.Name = "lblCompleteTitle"
        Me.lblCompleteTitle.ParentContainer = Me
        Me.lblCompleteTitle.Size = New System.Drawing.Size(302, 31)
        Me.lblCompleteTitle.TabIndex = 5
        Me.lblCompleteTitle.Text = "Successfully Imported"
        '
        'PageWelcome
        '
        Me.PageWelcome.AllowProgressIndicator = False
        Me.PageWelcome.Controls.Add(Me.Label2)
        Me.PageWelcome.Controls.Add(Me.Label1)
        Me.PageWelcome.DisplayStyle = MicroFour.StrataFrame.UI.WizardPageDisplayStyle.Aero7
        Me.PageWelcome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageWelcome.GradientBegin = System.Drawing.SystemColors.ControlLightLight
        Me.PageWelcome.GradientEnd = System.Drawing.SystemColors.InactiveCaptionText
        Me.PageWelcome.Location = New System.Drawing.Point(0, 0)
        Me.PageWelcome.Name = "PageWelcome"
        Me.PageWelcome.PageDescription = "Welcome"
        Me.PageWelcome.PageType = MicroFour.StrataFrame.UI.WizardPageType.ExtWelcome
        Me.PageWelcome.ParentContainer = Me
        Me.PageWelcome.PropertyToLocalize = "HeaderTitle"
        Me.PageWelcome.Size = New System.Drawing.Size(669, 426)
        Me.PageWelcome.TabIndex = 0
        Me.PageWelcome.WatermarkImage = CType(resources.GetObject("PageWelcome.WatermarkImage"), System.Drawing.Image)
        Me.PageWelcome.WelcomePageImage = CType(resources.GetObject("PageWelcome.WelcomePageImage"), System.Drawing.Image)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.Location = New System.Drawing.Point(174, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(490, 222)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(167, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(372, 31)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Translation Package Import"
        '
        'PageSettings
        '
        Me.PageSettings.Controls.Add(Me.piExport)
        Me.PageSettings.Controls.Add(Me.ThemedGroupBox1)
        Me.PageSettings.Controls.Add(Me.Label3)
        Me.PageSettings.DisplayStyle = MicroFour.StrataFrame.UI.WizardPageDisplayStyle.Aero7
        Me.PageSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageSettings.GradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.PageSettings.Location = New System.Drawing.Point(0, 0)
        Me.PageSettings.Name = "PageSettings"
        Me.PageSettings.NavigationType = MicroFour.StrataFrame.UI.WizardPageNavigationType.NextOnly
        Me.PageSettings.PageDescription = "Package Settings"
        Me.PageSettings.PageType = MicroFour.StrataFrame.UI.WizardPageType.ExtInterior
        Me.PageSettings.ParentContainer = Me
        Me.PageSettings.ProgressIndicatorItemKey = "Settings"
        Me.PageSettings.PropertyToLocalize = "HeaderTitle"
        Me.PageSettings.SeparatorGradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.PageSettings.SeparatorGradientEnd = System.Drawing.SystemColors.MenuHighlight
        Me.PageSettings.Size = New System.Drawing.Size(669, 426)
        Me.PageSettings.TabIndex = 0
        Me.PageSettings.WatermarkAlignment = System.Drawing.ContentAlignment.TopRight
        Me.PageSettings.WatermarkImage = CType(resources.GetObject("PageSettings.WatermarkImage"), System.Drawing.Image)
        Me.PageSettings.WelcomePageImage = CType(resources.GetObject("PageSettings.WelcomePageImage"), System.Drawing.Image)
        '
        'piExport
        '
        Me.piExport.BackgroundStyle = MicroFour.StrataFrame.UI.ProgressIndicatorBackgroundStyle.Default
        Me.piExport.DescriptionHeight = 200
        ProgressIndicatorItem1.Description = Nothing
        ProgressIndicatorItem1.ItemType = MicroFour.StrataFrame.UI.ProgressIndicatorItemType.Title
        ProgressIndicatorItem1.Key = "Export Progress"
        ProgressIndicatorItem1.Title = "Import Progress"
        ProgressIndicatorItem2.Description = "Select the package file that will be imported into the localization environment."
        ProgressIndicatorItem2.Key = "Settings"
        ProgressIndicatorItem2.Title = "Select Package"
        ProgressIndicatorItem3.Description = "View the detailed information on the right side of the window for more informatio" & _
            "n."
        ProgressIndicatorItem3.Key = "Export"
        ProgressIndicatorItem3.Title = "Importing Package"
        ProgressIndicatorItem4.Description = "Review the import details on the right side of the panel for more information."
        ProgressIndicatorItem4.Key = "Complete"
        ProgressIndicatorItem4.Title = "Process Complete"
        Me.piExport.ItemCollection.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem() {ProgressIndicatorItem1, ProgressIndicatorItem2, ProgressIndicatorItem3, ProgressIndicatorItem4})
        Me.piExport.Location = New System.Drawing.Point(4, 6)
        Me.piExport.Name = "piExport"
        Me.piExport.ShowBorder = False
        Me.piExport.Size = New System.Drawing.Size(152, 413)
        Me.piExport.TabIndex = 4
        '
        'ThemedGroupBox1
        '
        Me.ThemedGroupBox1.Controls.Add(Me.Button1)
        Me.ThemedGroupBox1.Controls.Add(Me.txtPackageFile)
        Me.ThemedGroupBox1.Controls.Add(Me.Label4)
        Me.ThemedGroupBox1.Location = New System.Drawing.Point(170, 87)
        Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
        Me.ThemedGroupBox1.ParentContainer = Me
        Me.ThemedGroupBox1.Size = New System.Drawing.Size(492, 58)
        Me.ThemedGroupBox1.TabIndex = 0
        Me.ThemedGroupBox1.Title = "Import Package File Name and Location"
        Me.ThemedGroupBox1.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox1.TitleHeadingGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedGroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Heading
        Me.ThemedGroupBox1.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ThemedGroupBox1.TitleXOffset = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(455, 27)
        Me.Button1.Name = "Button1"
        Me.Button1.ParentContainer = Me
        Me.Button1.Size = New System.Drawing.Size(26, 22)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "..."
        '
        'txtPackageFile
        '
        Me.txtPackageFile.BindingEditable = True
        Me.txtPackageFile.BusinessObjectEvaluated = True
        Me.txtPackageFile.Location = New System.Drawing.Point(83, 28)
        Me.txtPackageFile.Name = "txtPackageFile"
        Me.txtPackageFile.ReadOnly = True
        Me.txtPackageFile.Size = New System.Drawing.Size(366, 20)
        Me.txtPackageFile.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.IgnoreManageReadOnlyState = True
        Me.Label4.Location = New System.Drawing.Point(5, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.ParentContainer = Me
        Me.Label4.Size = New System.Drawing.Size(76, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Package File:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.IgnoreManageReadOnlyState = True
        Me.Label3.Location = New System.Drawing.Point(167, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.ParentContainer = Me
        Me.Label3.Size = New System.Drawing.Size(371, 31)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Select Translation Package"
        '
        'PageExporting
        '
        Me.PageExporting.Controls.Add(Me.ThemedGroupBox3)
        Me.PageExporting.Controls.Add(Me.Label6)
        Me.PageExporting.DisplayStyle = MicroFour.StrataFrame.UI.WizardPageDisplayStyle.Aero7
        Me.PageExporting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageExporting.GradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.PageExporting.Location = New System.Drawing.Point(0, 0)
        Me.PageExporting.Name = "PageExporting"
        Me.PageExporting.PageDescription = "Export Progress"
        Me.PageExporting.PageType = MicroFour.StrataFrame.UI.WizardPageType.ExtInterior
        Me.PageExporting.ParentContainer = Me
        Me.PageExporting.ProgressIndicatorItemKey = "Export"
        Me.PageExporting.PropertyToLocalize = "HeaderTitle"
        Me.PageExporting.SeparatorGradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.PageExporting.SeparatorGradientEnd = System.Drawing.SystemColors.MenuHighlight
        Me.PageExporting.Size = New System.Drawing.Size(669, 426)
        Me.PageExporting.TabIndex = 0
        Me.PageExporting.WatermarkAlignment = System.Drawing.ContentAlignment.TopRight
        Me.PageExporting.WatermarkImage = CType(resources.GetObject("PageExporting.WatermarkImage"), System.Drawing.Image)
        Me.PageExporting.WelcomePageImage = CType(resources.GetObject("PageExporting.WelcomePageImage"), System.Drawing.Image)
        '
        'ThemedGroupBox3
        '
        Me.ThemedGroupBox3.Controls.Add(Me.prgProgress)
        Me.ThemedGroupBox3.Controls.Add(Me.lblMessage)
        Me.ThemedGroupBox3.Location = New System.Drawing.Point(170, 87)
        Me.ThemedGroupBox3.Name = "ThemedGroupBox3"
        Me.ThemedGroupBox3.ParentContainer = Me
        Me.ThemedGroupBox3.Size = New System.Drawing.Size(492, 90)
        Me.ThemedGroupBox3.TabIndex = 4
        Me.ThemedGroupBox3.Title = "Import Progress..."
        Me.ThemedGroupBox3.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox3.TitleHeadingGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedGroupBox3.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Heading
        Me.ThemedGroupBox3.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ThemedGroupBox3.TitleXOffset = 5
        '
        'prgProgress
        '
        Me.prgProgress.Location = New System.Drawing.Point(8, 56)
        Me.prgProgress.Name = "prgProgress"
        Me.prgProgress.Size = New System.Drawing.Size(474, 23)
        Me.prgProgress.Step = 1
        Me.prgProgress.TabIndex = 1
        '
        'lblMessage
        '
        Me.lblMessage.IgnoreManageReadOnlyState = True
        Me.lblMessage.Location = New System.Drawing.Point(8, 30)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.ParentContainer = Me
        Me.lblMessage.Size = New System.Drawing.Size(474, 17)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "..."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label6.IgnoreManageReadOnlyState = True
        Me.Label6.Location = New System.Drawing.Point(167, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.ParentContainer = Me
        Me.Label6.Size = New System.Drawing.Size(257, 31)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Importing Package"
        '
        'MessageItems
        '
        Me.MessageItems.ParentContainer = Me
        Me.MessageItems.SynchronizingObject = Me
        '
        'imgHeaders
        '
        Me.imgHeaders.ImageStream = CType(resources.GetObject("imgHeaders.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgHeaders.TransparentColor = System.Drawing.Color.Transparent
        Me.imgHeaders.Images.SetKeyName(0, "Symbol Check 2.png")
        Me.imgHeaders.Images.SetKeyName(1, "Symbol Error.png")
        '
        'bwWork
        '
        Me.bwWork.WorkerReportsProgress = True
        Me.bwWork.WorkerSupportsCancellation = True
        '
        'PackageFile
        '
        Me.PackageFile.DefaultExt = "tpe"
        Me.PackageFile.Filter = "Translation Package|*.tpe"
        Me.PackageFile.Title = "Select Translation Package"
        '
        'MessageItemsForTranslations
        '
        Me.MessageItemsForTranslations.ParentContainer = Me
        Me.MessageItemsForTranslations.SynchronizingObject = Me
        '
        'tmRules
        '
        Me.tmRules.Interval = 250
        '
        'grpBroken
        '
        Me.grpBroken.Controls.Add(Me.lstRules)
        Me.grpBroken.Location = New System.Drawing.Point(170, 235)
        Me.grpBroken.Name = "grpBroken"
        Me.grpBroken.ParentContainer = Me
        Me.grpBroken.Size = New System.Drawing.Size(492, 173)
        Me.grpBroken.TabIndex = 7
        Me.grpBroken.Title = "Broken Rules"
        Me.grpBroken.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.grpBroken.TitleHeadingGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grpBroken.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Heading
        Me.grpBroken.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.grpBroken.TitleXOffset = 5
        Me.grpBroken.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Key"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Field Name"
        Me.ColumnHeader2.Width = 125
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Description"
        Me.ColumnHeader3.Width = 200
        '
        'lstRules
        '
        Me.lstRules.CausesValidation = False
        Me.lstRules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstRules.FullRowSelect = True
        Me.lstRules.HideSelection = False
        Me.lstRules.Location = New System.Drawing.Point(8, 26)
        Me.lstRules.MultiSelect = False
        Me.lstRules.Name = "lstRules"
        Me.lstRules.Size = New System.Drawing.Size(477, 140)
        Me.lstRules.TabIndex = 0
        Me.lstRules.UseCompatibleStateImageBehavior = False
        Me.lstRules.View = System.Windows.Forms.View.Details
        '
        'TranslationImportPackage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowDeleteConfirmation = False
        Me.AutoShowSaveChangesMessage = False
        Me.ClientSize = New System.Drawing.Size(669, 471)
        Me.ControlBox = False
        Me.Controls.Add(Me.WizardControl1)
        Me.Name = "TranslationImportPackage"
        Me.PrimaryBusinessObject = Me.MessageItems
        Me.Text = " "
        Me.WizardControl1.ResumeLayout(False)
        Me.PageComplete.ResumeLayout(False)
        Me.PageComplete.PerformLayout()
        Me.ThemedGroupBox4.ResumeLayout(False)
        Me.PageWelcome.ResumeLayout(False)
        Me.PageWelcome.PerformLayout()
        Me.PageSettings.ResumeLayout(False)
        Me.PageSettings.PerformLayout()
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.ThemedGroupBox1.PerformLayout()
        Me.PageExporting.ResumeLayout(False)
        Me.PageExporting.PerformLayout()
        Me.ThemedGroupBox3.ResumeLayout(False)
        Me.grpBroken.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WizardControl1 As MicroFour.StrataFrame.UI.Windows.Forms.WizardControl
    Friend WithEvents PageWelcome As MicroFour.StrataFrame.UI.Windows.Forms.WizardPage
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents PageSettings As MicroFour.StrataFrame.UI.Windows.Forms.WizardPage
    Friend WithEvents Label3 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents ThemedGroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents Label4 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Button1 As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents txtPackageFile As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents piExport As MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicator
    Friend WithEvents PageExporting As MicroFour.StrataFrame.UI.Windows.Forms.WizardPage
    Friend WithEvents ThemedGroupBox3 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents Label6 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents lblMessage As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents prgProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents PageComplete As MicroFour.StrataFrame.UI.Windows.Forms.WizardPage
    Friend WithEvents ThemedGroupBox4 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents lblCompleteTitle As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents imgHeaders As System.Windows.Forms.ImageList
    Friend WithEvents tdComplete As MicroFour.StrataFrame.UI.Windows.Forms.ThemedDetailWindow
    Friend WithEvents MessageItems As SFMessaging.MessageItemsBO
    Friend WithEvents bwWork As System.ComponentModel.BackgroundWorker
    Friend WithEvents PackageFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MessageItemsForTranslations As SFMessaging.MessageItemsForTranslationsBO
    Friend WithEvents tmRules As System.Windows.Forms.Timer
    Friend WithEvents grpBroken As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents lstRules As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
