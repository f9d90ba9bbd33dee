<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TranslationExportPackage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TranslationExportPackage))
        Dim ProgressIndicatorItem1 As MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem = New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem()
        Dim ProgressIndicatorItem2 As MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem = New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem()
        Dim ProgressIndicatorItem3 As MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem = New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem()
        Dim ProgressIndicatorItem4 As MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem = New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem()
        Dim DetailWindowItem1 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem2 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem3 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem4 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem5 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem6 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Me.WizardControl1 = New MicroFour.StrataFrame.UI.Windows.Forms.WizardControl()
        Me.PageSettings = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.ThemedGroupBox5 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.chkSMTP = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox()
        Me.MessageItems = New SFMessaging.MessageItemsBO(Me.components)
        Me.txtFromEmail = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label10 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.txtToEmail = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label9 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.txtSMTPPassword = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label8 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.txtSMTPUser = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label7 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.txtSMTPServer = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label5 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.piExport = New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicator()
        Me.ThemedGroupBox2 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.tdProject = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedDetailWindow()
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.Button1 = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.txtPackageFile = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.PageWelcome = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.PageComplete = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.ThemedGroupBox4 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.tdComplete = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedDetailWindow()
        Me.lblCompleteTitle = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.PageExporting = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.ThemedGroupBox3 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.prgProgress = New System.Windows.Forms.ProgressBar()
        Me.lblMessage = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label6 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.imgHeaders = New System.Windows.Forms.ImageList(Me.components)
        Me.PackageFile = New System.Windows.Forms.SaveFileDialog()
        Me.MessageTranslationItems = New SFMessaging.MessageTranslationItemsBO(Me.components)
        Me.MessageTranslationProjects = New SFMessaging.MessageTranslationProjectsBO(Me.components)
        Me.blLink = New MicroFour.StrataFrame.Business.BusinessLayerLinkManager(Me.components)
        Me.bwWork = New System.ComponentModel.BackgroundWorker()
        Me.RegistryExport = New MicroFour.StrataFrame.Win32.RegistryRepository(Me.components)
        Me.Label11 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.txtSMTPPort = New MicroFour.StrataFrame.UI.Windows.Forms.NumericUpDown()
        Me.chkSMTPSSL = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox()
        Me.Label12 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.WizardControl1.SuspendLayout()
        Me.PageSettings.SuspendLayout()
        Me.ThemedGroupBox5.SuspendLayout()
        Me.ThemedGroupBox2.SuspendLayout()
        Me.ThemedGroupBox1.SuspendLayout()
        Me.PageWelcome.SuspendLayout()
        Me.PageComplete.SuspendLayout()
        Me.ThemedGroupBox4.SuspendLayout()
        Me.PageExporting.SuspendLayout()
        Me.ThemedGroupBox3.SuspendLayout()
        CType(Me.txtSMTPPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WizardControl1
        '
        Me.WizardControl1.Controls.Add(Me.PageSettings)
        Me.WizardControl1.Controls.Add(Me.PageWelcome)
        Me.WizardControl1.Controls.Add(Me.PageComplete)
        Me.WizardControl1.Controls.Add(Me.PageExporting)
        Me.WizardControl1.DefaultHeaderImage = CType(resources.GetObject("WizardControl1.DefaultHeaderImage"), System.Drawing.Image)
        Me.WizardControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl1.FooterGradientBegin = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.WizardControl1.FooterGradientEnd = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.WizardControl1.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl1.Name = "WizardControl1"
        Me.WizardControl1.PageCollection.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage() {Me.PageWelcome, Me.PageSettings, Me.PageExporting, Me.PageComplete})
        Me.WizardControl1.ParentContainer = Me
        Me.WizardControl1.ProgressIndicatorInstance = Me.piExport
        Me.WizardControl1.ProgressIndicatorLeft = 4
        Me.WizardControl1.ProgressIndicatorTop = 6
        Me.WizardControl1.SeparatorGradientBegin = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.WizardControl1.SeparatorGradientEnd = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.WizardControl1.ShowHelpButton = False
        Me.WizardControl1.ShowPageNumbersInDesigner = True
        Me.WizardControl1.Size = New System.Drawing.Size(669, 471)
        Me.WizardControl1.TabIndex = 0
        '
        'PageSettings
        '
        Me.PageSettings.Controls.Add(Me.ThemedGroupBox5)
        Me.PageSettings.Controls.Add(Me.piExport)
        Me.PageSettings.Controls.Add(Me.ThemedGroupBox2)
        Me.PageSettings.Controls.Add(Me.ThemedGroupBox1)
        Me.PageSettings.Controls.Add(Me.Label3)
        Me.PageSettings.DisplayStyle = MicroFour.StrataFrame.UI.WizardPageDisplayStyle.Watermark
        Me.PageSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageSettings.GradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.PageSettings.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PageSettings.Location = New System.Drawing.Point(0, 0)
        Me.PageSettings.Name = "PageSettings"
        Me.PageSettings.NavigationType = MicroFour.StrataFrame.UI.WizardPageNavigationType.NextOnly
        Me.PageSettings.PageDescription = "Package Settings"
        Me.PageSettings.PageType = MicroFour.StrataFrame.UI.WizardPageType.Interior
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
        'ThemedGroupBox5
        '
        Me.ThemedGroupBox5.Controls.Add(Me.Label12)
        Me.ThemedGroupBox5.Controls.Add(Me.chkSMTPSSL)
        Me.ThemedGroupBox5.Controls.Add(Me.txtSMTPPort)
        Me.ThemedGroupBox5.Controls.Add(Me.Label11)
        Me.ThemedGroupBox5.Controls.Add(Me.chkSMTP)
        Me.ThemedGroupBox5.Controls.Add(Me.txtFromEmail)
        Me.ThemedGroupBox5.Controls.Add(Me.Label10)
        Me.ThemedGroupBox5.Controls.Add(Me.txtToEmail)
        Me.ThemedGroupBox5.Controls.Add(Me.Label9)
        Me.ThemedGroupBox5.Controls.Add(Me.txtSMTPPassword)
        Me.ThemedGroupBox5.Controls.Add(Me.Label8)
        Me.ThemedGroupBox5.Controls.Add(Me.txtSMTPUser)
        Me.ThemedGroupBox5.Controls.Add(Me.Label7)
        Me.ThemedGroupBox5.Controls.Add(Me.txtSMTPServer)
        Me.ThemedGroupBox5.Controls.Add(Me.Label5)
        Me.ThemedGroupBox5.Location = New System.Drawing.Point(170, 151)
        Me.ThemedGroupBox5.Name = "ThemedGroupBox5"
        Me.ThemedGroupBox5.ParentContainer = Me
        Me.ThemedGroupBox5.Size = New System.Drawing.Size(492, 168)
        Me.ThemedGroupBox5.TabIndex = 1
        Me.ThemedGroupBox5.Title = "Package Return Email"
        Me.ThemedGroupBox5.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox5.TitleHeadingGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedGroupBox5.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.TextOnly
        Me.ThemedGroupBox5.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ThemedGroupBox5.TitleXOffset = 5
        '
        'chkSMTP
        '
        Me.chkSMTP.BusinessObject = Me.MessageItems
        Me.chkSMTP.BusinessObjectEvaluated = True
        Me.chkSMTP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSMTP.Location = New System.Drawing.Point(83, 31)
        Me.chkSMTP.Name = "chkSMTP"
        Me.chkSMTP.ParentContainer = Me
        Me.chkSMTP.Size = New System.Drawing.Size(398, 20)
        Me.chkSMTP.TabIndex = 0
        Me.chkSMTP.Text = "Provide embedded email return address for completed translation return"
        '
        'MessageItems
        '
        Me.MessageItems.ParentContainer = Me
        Me.MessageItems.SynchronizingObject = Me
        '
        'txtFromEmail
        '
        Me.txtFromEmail.BindingEditable = True
        Me.txtFromEmail.BusinessObjectEvaluated = True
        Me.txtFromEmail.Enabled = False
        Me.txtFromEmail.Location = New System.Drawing.Point(83, 110)
        Me.txtFromEmail.Name = "txtFromEmail"
        Me.txtFromEmail.Size = New System.Drawing.Size(159, 20)
        Me.txtFromEmail.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.IgnoreManageReadOnlyState = True
        Me.Label10.Location = New System.Drawing.Point(5, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.ParentContainer = Me
        Me.Label10.Size = New System.Drawing.Size(76, 17)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "From Email:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtToEmail
        '
        Me.txtToEmail.BindingEditable = True
        Me.txtToEmail.BusinessObjectEvaluated = True
        Me.txtToEmail.Enabled = False
        Me.txtToEmail.Location = New System.Drawing.Point(83, 136)
        Me.txtToEmail.Name = "txtToEmail"
        Me.txtToEmail.Size = New System.Drawing.Size(159, 20)
        Me.txtToEmail.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.IgnoreManageReadOnlyState = True
        Me.Label9.Location = New System.Drawing.Point(5, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.ParentContainer = Me
        Me.Label9.Size = New System.Drawing.Size(76, 17)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "To Email:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSMTPPassword
        '
        Me.txtSMTPPassword.BindingEditable = True
        Me.txtSMTPPassword.BusinessObjectEvaluated = True
        Me.txtSMTPPassword.Enabled = False
        Me.txtSMTPPassword.Location = New System.Drawing.Point(322, 84)
        Me.txtSMTPPassword.Name = "txtSMTPPassword"
        Me.txtSMTPPassword.Size = New System.Drawing.Size(159, 20)
        Me.txtSMTPPassword.TabIndex = 6
        Me.txtSMTPPassword.UseSystemPasswordChar = True
        '
        'Label8
        '
        Me.Label8.IgnoreManageReadOnlyState = True
        Me.Label8.Location = New System.Drawing.Point(246, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.ParentContainer = Me
        Me.Label8.Size = New System.Drawing.Size(76, 17)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Password:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSMTPUser
        '
        Me.txtSMTPUser.BindingEditable = True
        Me.txtSMTPUser.BusinessObjectEvaluated = True
        Me.txtSMTPUser.Enabled = False
        Me.txtSMTPUser.Location = New System.Drawing.Point(83, 84)
        Me.txtSMTPUser.Name = "txtSMTPUser"
        Me.txtSMTPUser.Size = New System.Drawing.Size(159, 20)
        Me.txtSMTPUser.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.IgnoreManageReadOnlyState = True
        Me.Label7.Location = New System.Drawing.Point(5, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.ParentContainer = Me
        Me.Label7.Size = New System.Drawing.Size(76, 17)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "User Name:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSMTPServer
        '
        Me.txtSMTPServer.BindingEditable = True
        Me.txtSMTPServer.BusinessObjectEvaluated = True
        Me.txtSMTPServer.Enabled = False
        Me.txtSMTPServer.Location = New System.Drawing.Point(83, 58)
        Me.txtSMTPServer.Name = "txtSMTPServer"
        Me.txtSMTPServer.Size = New System.Drawing.Size(398, 20)
        Me.txtSMTPServer.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.IgnoreManageReadOnlyState = True
        Me.Label5.Location = New System.Drawing.Point(5, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.ParentContainer = Me
        Me.Label5.Size = New System.Drawing.Size(76, 17)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "SMTP Server:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'piExport
        '
        Me.piExport.BackgroundStyle = MicroFour.StrataFrame.UI.ProgressIndicatorBackgroundStyle.Image
        Me.piExport.DescriptionHeight = 200
        ProgressIndicatorItem1.Description = Nothing
        ProgressIndicatorItem1.ItemType = MicroFour.StrataFrame.UI.ProgressIndicatorItemType.Section
        ProgressIndicatorItem1.Key = "Export Progress"
        ProgressIndicatorItem1.Title = "Export Progress"
        ProgressIndicatorItem2.Description = "Provide the file name and location to which the package will be exported."
        ProgressIndicatorItem2.Key = "Settings"
        ProgressIndicatorItem2.Title = "Package Settings"
        ProgressIndicatorItem3.Description = "View the detailed information on the right side of the window for more informatio" & _
            "n."
        ProgressIndicatorItem3.Key = "Export"
        ProgressIndicatorItem3.Title = "Exporting Package"
        ProgressIndicatorItem4.Description = "Review the export details on the right side of the panel for more information."
        ProgressIndicatorItem4.Key = "Complete"
        ProgressIndicatorItem4.Title = "Process Complete"
        Me.piExport.ItemCollection.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.ProgressIndicatorItem() {ProgressIndicatorItem1, ProgressIndicatorItem2, ProgressIndicatorItem3, ProgressIndicatorItem4})
        Me.piExport.Location = New System.Drawing.Point(4, 6)
        Me.piExport.Name = "piExport"
        Me.piExport.ShowBorder = False
        Me.piExport.Size = New System.Drawing.Size(152, 413)
        Me.piExport.TabIndex = 4
        '
        'ThemedGroupBox2
        '
        Me.ThemedGroupBox2.Controls.Add(Me.tdProject)
        Me.ThemedGroupBox2.Location = New System.Drawing.Point(170, 325)
        Me.ThemedGroupBox2.Name = "ThemedGroupBox2"
        Me.ThemedGroupBox2.ParentContainer = Me
        Me.ThemedGroupBox2.Size = New System.Drawing.Size(492, 92)
        Me.ThemedGroupBox2.TabIndex = 2
        Me.ThemedGroupBox2.Title = "Translation Project Details"
        Me.ThemedGroupBox2.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox2.TitleHeadingGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedGroupBox2.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.TextOnly
        Me.ThemedGroupBox2.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ThemedGroupBox2.TitleXOffset = 5
        '
        'tdProject
        '
        Me.tdProject.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DetailWindowItem1.Description = "Project Title:"
        DetailWindowItem1.Name = "ProjectTitle"
        DetailWindowItem1.Value = "..."
        DetailWindowItem2.Description = "Message Items:"
        DetailWindowItem2.Name = "MessageItems"
        DetailWindowItem2.Value = "..."
        DetailWindowItem3.Description = "Text Value Items:"
        DetailWindowItem3.Name = "TextValueItems"
        DetailWindowItem3.Value = "..."
        Me.tdProject.Items.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem() {DetailWindowItem1, DetailWindowItem2, DetailWindowItem3})
        Me.tdProject.Location = New System.Drawing.Point(6, 26)
        Me.tdProject.Name = "tdProject"
        Me.tdProject.ParentContainer = Me
        Me.tdProject.Size = New System.Drawing.Size(481, 60)
        Me.tdProject.TabIndex = 0
        Me.tdProject.Text = "ThemedDetailWindow1"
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
        Me.ThemedGroupBox1.Title = "Export Package File Name and Location"
        Me.ThemedGroupBox1.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox1.TitleHeadingGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedGroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.TextOnly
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
        Me.Label3.Size = New System.Drawing.Size(396, 31)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Translation Package Settings"
        '
        'PageWelcome
        '
        Me.PageWelcome.AllowProgressIndicator = False
        Me.PageWelcome.Controls.Add(Me.Label2)
        Me.PageWelcome.Controls.Add(Me.Label1)
        Me.PageWelcome.DisplayStyle = MicroFour.StrataFrame.UI.WizardPageDisplayStyle.Watermark
        Me.PageWelcome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageWelcome.GradientBegin = System.Drawing.SystemColors.ControlLightLight
        Me.PageWelcome.GradientEnd = System.Drawing.SystemColors.InactiveCaptionText
        Me.PageWelcome.Location = New System.Drawing.Point(0, 0)
        Me.PageWelcome.Name = "PageWelcome"
        Me.PageWelcome.PageDescription = "Welcome"
        Me.PageWelcome.PageType = MicroFour.StrataFrame.UI.WizardPageType.Welcome
        Me.PageWelcome.ParentContainer = Me
        Me.PageWelcome.PropertyToLocalize = "HeaderTitle"
        Me.PageWelcome.SeparatorGradientBegin = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PageWelcome.SeparatorGradientEnd = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(145, Byte), Integer))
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
        Me.Label1.Size = New System.Drawing.Size(402, 31)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Translation Packaging Wizard"
        '
        'PageComplete
        '
        Me.PageComplete.Controls.Add(Me.ThemedGroupBox4)
        Me.PageComplete.Controls.Add(Me.lblCompleteTitle)
        Me.PageComplete.DisplayStyle = MicroFour.StrataFrame.UI.WizardPageDisplayStyle.Watermark
        Me.PageComplete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageComplete.GradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.PageComplete.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PageComplete.Location = New System.Drawing.Point(0, 0)
        Me.PageComplete.Name = "PageComplete"
        Me.PageComplete.PageDescription = "Complete"
        Me.PageComplete.PageType = MicroFour.StrataFrame.UI.WizardPageType.Interior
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
        Me.ThemedGroupBox4.Size = New System.Drawing.Size(492, 182)
        Me.ThemedGroupBox4.TabIndex = 6
        Me.ThemedGroupBox4.Title = "Export Results"
        Me.ThemedGroupBox4.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox4.TitleHeadingGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedGroupBox4.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.TextOnly
        Me.ThemedGroupBox4.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ThemedGroupBox4.TitleXOffset = 5
        '
        'tdComplete
        '
        Me.tdComplete.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DetailWindowItem4.Description = "Export Result:"
        DetailWindowItem4.Name = "Result"
        DetailWindowItem4.Value = "Success"
        DetailWindowItem4.ValueBold = True
        DetailWindowItem4.ValueColor = System.Drawing.Color.DarkGreen
        DetailWindowItem5.Description = "Keys Exported:"
        DetailWindowItem5.Name = "KeysExported"
        DetailWindowItem5.Value = "0"
        DetailWindowItem6.Description = "File Size:"
        DetailWindowItem6.Name = "FileSize"
        DetailWindowItem6.Value = "1,000,000 bytes"
        Me.tdComplete.Items.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem() {DetailWindowItem4, DetailWindowItem5, DetailWindowItem6})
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
        Me.lblCompleteTitle.Size = New System.Drawing.Size(303, 31)
        Me.lblCompleteTitle.TabIndex = 5
        Me.lblCompleteTitle.Text = "Successfully Exported"
        '
        'PageExporting
        '
        Me.PageExporting.Controls.Add(Me.ThemedGroupBox3)
        Me.PageExporting.Controls.Add(Me.Label6)
        Me.PageExporting.DisplayStyle = MicroFour.StrataFrame.UI.WizardPageDisplayStyle.Watermark
        Me.PageExporting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageExporting.GradientBegin = System.Drawing.SystemColors.InactiveCaption
        Me.PageExporting.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PageExporting.Location = New System.Drawing.Point(0, 0)
        Me.PageExporting.Name = "PageExporting"
        Me.PageExporting.PageDescription = "Export Progress"
        Me.PageExporting.PageType = MicroFour.StrataFrame.UI.WizardPageType.Interior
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
        Me.ThemedGroupBox3.Title = "Export Progress..."
        Me.ThemedGroupBox3.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox3.TitleHeadingGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedGroupBox3.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.TextOnly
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
        Me.Label6.Size = New System.Drawing.Size(258, 31)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Exporting Package"
        '
        'imgHeaders
        '
        Me.imgHeaders.ImageStream = CType(resources.GetObject("imgHeaders.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgHeaders.TransparentColor = System.Drawing.Color.Transparent
        Me.imgHeaders.Images.SetKeyName(0, "Symbol Check 2.png")
        Me.imgHeaders.Images.SetKeyName(1, "Symbol Error.png")
        '
        'PackageFile
        '
        Me.PackageFile.DefaultExt = "tpe"
        Me.PackageFile.Filter = "Translation Package|*.tpe"
        Me.PackageFile.Title = "Translation Package Export File"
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
        'blLink
        '
        Me.blLink.ForeignKeyToTable1 = New String() {"mti_mtp_pk"}
        Me.blLink.ForeignKeyToTable2 = New String() {"mti_msg_pk"}
        Me.blLink.PrimaryKeyOnTable1 = New String() {"mtp_pk"}
        Me.blLink.PrimaryKeyOnTable2 = New String() {"msg_pk"}
        Me.blLink.Table1 = Me.MessageTranslationProjects
        Me.blLink.Table2 = Me.MessageItems
        Me.blLink.TableLink = Me.MessageTranslationItems
        '
        'bwWork
        '
        Me.bwWork.WorkerReportsProgress = True
        Me.bwWork.WorkerSupportsCancellation = True
        '
        'RegistryExport
        '
        Me.RegistryExport.RegistryKey = "HKEY_LOCAL_MACHINE\SOFTWARE\MicroFour\Messaging\PackageExport"
        '
        'Label11
        '
        Me.Label11.IgnoreManageReadOnlyState = True
        Me.Label11.Location = New System.Drawing.Point(246, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.ParentContainer = Me
        Me.Label11.Size = New System.Drawing.Size(76, 17)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Port:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSMTPPort
        '
        Me.txtSMTPPort.BusinessObject = Me.MessageItems
        Me.txtSMTPPort.BusinessObjectEvaluated = True
        Me.txtSMTPPort.Enabled = False
        Me.txtSMTPPort.Location = New System.Drawing.Point(322, 110)
        Me.txtSMTPPort.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
        Me.txtSMTPPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSMTPPort.Name = "txtSMTPPort"
        Me.txtSMTPPort.Size = New System.Drawing.Size(71, 20)
        Me.txtSMTPPort.TabIndex = 10
        Me.txtSMTPPort.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'chkSMTPSSL
        '
        Me.chkSMTPSSL.AutoSize = True
        Me.chkSMTPSSL.BusinessObject = Me.MessageItems
        Me.chkSMTPSSL.BusinessObjectEvaluated = True
        Me.chkSMTPSSL.Enabled = False
        Me.chkSMTPSSL.Location = New System.Drawing.Point(322, 139)
        Me.chkSMTPSSL.Name = "chkSMTPSSL"
        Me.chkSMTPSSL.ParentContainer = Me
        Me.chkSMTPSSL.Size = New System.Drawing.Size(15, 14)
        Me.chkSMTPSSL.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.IgnoreManageReadOnlyState = True
        Me.Label12.Location = New System.Drawing.Point(246, 138)
        Me.Label12.Name = "Label12"
        Me.Label12.ParentContainer = Me
        Me.Label12.Size = New System.Drawing.Size(76, 17)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "TSL or SSL:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TranslationExportPackage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowDeleteConfirmation = False
        Me.AutoShowSaveChangesMessage = False
        Me.ClientSize = New System.Drawing.Size(669, 471)
        Me.ControlBox = False
        Me.Controls.Add(Me.WizardControl1)
        Me.Name = "TranslationExportPackage"
        Me.PrimaryBusinessObject = Me.MessageItems
        Me.Text = " "
        Me.WizardControl1.ResumeLayout(False)
        Me.PageSettings.ResumeLayout(False)
        Me.PageSettings.PerformLayout()
        Me.ThemedGroupBox5.ResumeLayout(False)
        Me.ThemedGroupBox5.PerformLayout()
        Me.ThemedGroupBox2.ResumeLayout(False)
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.ThemedGroupBox1.PerformLayout()
        Me.PageWelcome.ResumeLayout(False)
        Me.PageWelcome.PerformLayout()
        Me.PageComplete.ResumeLayout(False)
        Me.PageComplete.PerformLayout()
        Me.ThemedGroupBox4.ResumeLayout(False)
        Me.PageExporting.ResumeLayout(False)
        Me.PageExporting.PerformLayout()
        Me.ThemedGroupBox3.ResumeLayout(False)
        CType(Me.txtSMTPPort, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ThemedGroupBox2 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents tdProject As MicroFour.StrataFrame.UI.Windows.Forms.ThemedDetailWindow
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
    Friend WithEvents PackageFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MessageItems As SFMessaging.MessageItemsBO
    Friend WithEvents MessageTranslationItems As SFMessaging.MessageTranslationItemsBO
    Friend WithEvents MessageTranslationProjects As SFMessaging.MessageTranslationProjectsBO
    Friend WithEvents blLink As MicroFour.StrataFrame.Business.BusinessLayerLinkManager
    Friend WithEvents bwWork As System.ComponentModel.BackgroundWorker
    Friend WithEvents ThemedGroupBox5 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents txtSMTPUser As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label7 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtSMTPServer As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label5 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtFromEmail As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label10 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtToEmail As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label9 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtSMTPPassword As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label8 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents chkSMTP As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents RegistryExport As MicroFour.StrataFrame.Win32.RegistryRepository
    Friend WithEvents Label11 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtSMTPPort As MicroFour.StrataFrame.UI.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents chkSMTPSSL As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
End Class
