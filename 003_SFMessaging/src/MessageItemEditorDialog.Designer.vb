<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageItemEditorDialog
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
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageItemEditorDialog))
        Me.MessageItems = New SFMessaging.MessageItemsBO(Me.components)
        Me.grdHeader = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.GroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.txtEventID = New MicroFour.StrataFrame.UI.Windows.Forms.NumericUpDown()
        Me.cboTitle = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.cmdGenerate = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.Label5 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.cboLanguage = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.cmdCopyToClipboard = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.txtKey = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.cmdCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.txtMessage = New MicroFour.StrataFrame.UI.Windows.Forms.RichTextbox()
        Me.RichTextToolStrip1 = New MicroFour.StrataFrame.UI.Windows.Forms.RichTextToolStrip()
        Me.GroupBox2 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.GroupBox3 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.cboIcon = New SFMessaging.MessageIconCombo(Me.components)
        Me.cboHeight = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.cboWidth = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.Label11 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label8 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.cboSound = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.cboFunction = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.Label7 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label6 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.GroupBox4 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.txtTimeout = New MicroFour.StrataFrame.UI.Windows.Forms.NumericUpDown()
        Me.txtCaptions = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label9 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.Label10 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.GroupBox5 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.cmdSave = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdTestMessage = New System.Windows.Forms.Button()
        Me.rdoDataType = New MicroFour.StrataFrame.UI.Windows.Forms.RadioButtonGroup()
        Me.RadioButton1 = New MicroFour.StrataFrame.UI.Windows.Forms.RadioButton()
        Me.RadioButton2 = New MicroFour.StrataFrame.UI.Windows.Forms.RadioButton()
        Me.GroupBox6 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.MessageProjects = New SFMessaging.MessageProjectsBO(Me.components)
        Me.MessageLanguages = New SFMessaging.MessageLanguagesBO(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtEventID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.txtTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.rdoDataType.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'MessageItems
        '
        Me.MessageItems.ParentContainer = Me
        Me.MessageItems.SynchronizingObject = Me
        '
        'grdHeader
        '
        Me.grdHeader.DetailText = "Maintain the message information below."
        Me.grdHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdHeader.HeaderImage = CType(resources.GetObject("grdHeader.HeaderImage"), System.Drawing.Image)
        Me.grdHeader.Location = New System.Drawing.Point(0, 0)
        Me.grdHeader.Name = "grdHeader"
        Me.grdHeader.Size = New System.Drawing.Size(640, 60)
        Me.grdHeader.TabIndex = 0
        Me.grdHeader.Title = "Message Item Maintenance"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtEventID)
        Me.GroupBox1.Controls.Add(Me.cboTitle)
        Me.GroupBox1.Controls.Add(Me.cmdGenerate)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cboLanguage)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmdCopyToClipboard)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtKey)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(619, 79)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "General"
        '
        'txtEventID
        '
        Me.txtEventID.BindingField = "msg_event"
        Me.txtEventID.BusinessObject = Me.MessageItems
        Me.txtEventID.BusinessObjectEvaluated = True
        Me.txtEventID.Location = New System.Drawing.Point(386, 45)
        Me.txtEventID.Maximum = New Decimal(New Integer() {2000000000, 0, 0, 0})
        Me.txtEventID.Name = "txtEventID"
        Me.txtEventID.Size = New System.Drawing.Size(137, 20)
        Me.txtEventID.TabIndex = 8
        '
        'cboTitle
        '
        Me.cboTitle.BindingField = "msg_title"
        Me.cboTitle.BindingProperty = "Text"
        Me.cboTitle.BusinessObject = Me.MessageItems
        Me.cboTitle.BusinessObjectEvaluated = True
        Me.cboTitle.FormattingEnabled = True
        Me.cboTitle.Location = New System.Drawing.Point(48, 45)
        Me.cboTitle.MaxDropDownItems = 15
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.ParentContainer = Me
        ListPopulationSettings1.BusinessObjectType = "SFMessaging.MessageItemsBO"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"msg_title"})
        ListPopulationSettings1.FormatString = "{0}"
        ListPopulationSettings1.MethodToExecute = "FillDistinctApplicationTitles;System.Int32,MicroFour.StrataFrame.Messaging.MessageI" & _
    "temType"
        ListPopulationSettings1.ValueMember = "msg_title"
        Me.cboTitle.PopulationDataSourceSettings = ListPopulationSettings1
        Me.cboTitle.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.BusinessObjectMethod
        Me.cboTitle.Size = New System.Drawing.Size(221, 21)
        Me.cboTitle.TabIndex = 4
        '
        'cmdGenerate
        '
        Me.cmdGenerate.Location = New System.Drawing.Point(532, 44)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.Size = New System.Drawing.Size(75, 23)
        Me.cmdGenerate.TabIndex = 9
        Me.cmdGenerate.TabStop = False
        Me.cmdGenerate.Text = "Generate ID"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(329, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Event ID:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLanguage
        '
        Me.cboLanguage.BindingField = "msg_language"
        Me.cboLanguage.BusinessObject = Me.MessageItems
        Me.cboLanguage.BusinessObjectEvaluated = True
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(386, 19)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.ParentContainer = Me
        Me.cboLanguage.Size = New System.Drawing.Size(221, 21)
        Me.cboLanguage.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(323, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Language:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCopyToClipboard
        '
        Me.cmdCopyToClipboard.Image = CType(resources.GetObject("cmdCopyToClipboard.Image"), System.Drawing.Image)
        Me.cmdCopyToClipboard.Location = New System.Drawing.Point(277, 18)
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        Me.cmdCopyToClipboard.Size = New System.Drawing.Size(24, 23)
        Me.cmdCopyToClipboard.TabIndex = 2
        Me.cmdCopyToClipboard.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Title:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKey
        '
        Me.txtKey.BindingEditable = True
        Me.txtKey.BindingField = "msg_key"
        Me.txtKey.BusinessObject = Me.MessageItems
        Me.txtKey.BusinessObjectEvaluated = True
        Me.txtKey.Location = New System.Drawing.Point(48, 19)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(221, 20)
        Me.txtKey.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Key:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(221, 17)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'txtMessage
        '
        Me.txtMessage.AcceptsTab = True
        Me.txtMessage.BackColor = System.Drawing.Color.White
        Me.txtMessage.BindingField = "msg_text"
        Me.txtMessage.BusinessObject = Me.MessageItems
        Me.txtMessage.BusinessObjectEvaluated = True
        Me.txtMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.FormattingToolStrip = Me.RichTextToolStrip1
        Me.txtMessage.HideSelection = False
        Me.txtMessage.Location = New System.Drawing.Point(0, 0)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(613, 112)
        Me.txtMessage.TabIndex = 0
        Me.txtMessage.Text = ""
        '
        'RichTextToolStrip1
        '
        Me.RichTextToolStrip1.AllowMerge = False
        Me.RichTextToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.RichTextToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.RichTextToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextToolStrip1.Name = "RichTextToolStrip1"
        Me.RichTextToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.RichTextToolStrip1.Size = New System.Drawing.Size(613, 25)
        Me.RichTextToolStrip1.Stretch = True
        Me.RichTextToolStrip1.TabIndex = 0
        Me.RichTextToolStrip1.Text = "RichTextToolStrip1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ToolStripContainer1)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(619, 156)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Message"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.txtMessage)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(613, 112)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(613, 137)
        Me.ToolStripContainer1.TabIndex = 2
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.RichTextToolStrip1)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboIcon)
        Me.GroupBox3.Controls.Add(Me.cboHeight)
        Me.GroupBox3.Controls.Add(Me.cboWidth)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.cboSound)
        Me.GroupBox3.Controls.Add(Me.cboFunction)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 314)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 161)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Interface"
        '
        'cboIcon
        '
        Me.cboIcon.BindingField = "msg_icon"
        Me.cboIcon.BusinessObject = Me.MessageItems
        Me.cboIcon.BusinessObjectEvaluated = True
        Me.cboIcon.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboIcon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIcon.FormattingEnabled = True
        Me.cboIcon.ItemHeight = 16
        Me.cboIcon.Location = New System.Drawing.Point(84, 46)
        Me.cboIcon.MaxDropDownItems = 15
        Me.cboIcon.Name = "cboIcon"
        Me.cboIcon.ParentContainer = Me
        Me.cboIcon.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessagingIcon"
        Me.cboIcon.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.Enumeration
        Me.cboIcon.Size = New System.Drawing.Size(197, 22)
        Me.cboIcon.TabIndex = 3
        '
        'cboHeight
        '
        Me.cboHeight.BindingField = "msg_height"
        Me.cboHeight.BusinessObject = Me.MessageItems
        Me.cboHeight.BusinessObjectEvaluated = True
        Me.cboHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeight.FormattingEnabled = True
        Me.cboHeight.Location = New System.Drawing.Point(84, 127)
        Me.cboHeight.Name = "cboHeight"
        Me.cboHeight.ParentContainer = Me
        Me.cboHeight.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessageHeightSize"
        Me.cboHeight.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.Enumeration
        Me.cboHeight.Size = New System.Drawing.Size(197, 21)
        Me.cboHeight.TabIndex = 9
        '
        'cboWidth
        '
        Me.cboWidth.BindingField = "msg_width"
        Me.cboWidth.BusinessObject = Me.MessageItems
        Me.cboWidth.BusinessObjectEvaluated = True
        Me.cboWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWidth.FormattingEnabled = True
        Me.cboWidth.Location = New System.Drawing.Point(84, 100)
        Me.cboWidth.Name = "cboWidth"
        Me.cboWidth.ParentContainer = Me
        Me.cboWidth.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessageWidthSize"
        Me.cboWidth.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.Enumeration
        Me.cboWidth.Size = New System.Drawing.Size(197, 21)
        Me.cboWidth.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(37, 131)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Height:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(40, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Width:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSound
        '
        Me.cboSound.BindingField = "msg_sound"
        Me.cboSound.BusinessObject = Me.MessageItems
        Me.cboSound.BusinessObjectEvaluated = True
        Me.cboSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSound.FormattingEnabled = True
        Me.cboSound.Location = New System.Drawing.Point(84, 73)
        Me.cboSound.Name = "cboSound"
        Me.cboSound.ParentContainer = Me
        Me.cboSound.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessagingSounds"
        Me.cboSound.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.Enumeration
        Me.cboSound.Size = New System.Drawing.Size(197, 21)
        Me.cboSound.TabIndex = 5
        '
        'cboFunction
        '
        Me.cboFunction.BindingField = "msg_function"
        Me.cboFunction.BusinessObject = Me.MessageItems
        Me.cboFunction.BusinessObjectEvaluated = True
        Me.cboFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFunction.FormattingEnabled = True
        Me.cboFunction.Location = New System.Drawing.Point(84, 19)
        Me.cboFunction.Name = "cboFunction"
        Me.cboFunction.ParentContainer = Me
        Me.cboFunction.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessageFunction"
        Me.cboFunction.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.Enumeration
        Me.cboFunction.Size = New System.Drawing.Size(197, 21)
        Me.cboFunction.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(37, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Sound:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(47, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Icon:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Function:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtTimeout)
        Me.GroupBox4.Controls.Add(Me.txtCaptions)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(321, 315)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(308, 161)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Custom"
        '
        'txtTimeout
        '
        Me.txtTimeout.BindingField = "msg_timeout"
        Me.txtTimeout.BusinessObject = Me.MessageItems
        Me.txtTimeout.BusinessObjectEvaluated = True
        Me.txtTimeout.Location = New System.Drawing.Point(102, 46)
        Me.txtTimeout.Maximum = New Decimal(New Integer() {2000000000, 0, 0, 0})
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(120, 20)
        Me.txtTimeout.TabIndex = 3
        '
        'txtCaptions
        '
        Me.txtCaptions.BindingEditable = True
        Me.txtCaptions.BindingField = "msg_custombuttons"
        Me.txtCaptions.BusinessObject = Me.MessageItems
        Me.txtCaptions.BusinessObjectEvaluated = True
        Me.txtCaptions.Location = New System.Drawing.Point(102, 19)
        Me.txtCaptions.Name = "txtCaptions"
        Me.txtCaptions.Size = New System.Drawing.Size(194, 20)
        Me.txtCaptions.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(51, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Timeout:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Button Captions:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdSave)
        Me.GroupBox5.Controls.Add(Me.cmdCancel)
        Me.GroupBox5.Location = New System.Drawing.Point(321, 482)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(308, 50)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(140, 17)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "&Save"
        '
        'cmdTestMessage
        '
        Me.cmdTestMessage.Location = New System.Drawing.Point(180, 17)
        Me.cmdTestMessage.Name = "cmdTestMessage"
        Me.cmdTestMessage.Size = New System.Drawing.Size(101, 23)
        Me.cmdTestMessage.TabIndex = 2
        Me.cmdTestMessage.TabStop = False
        Me.cmdTestMessage.Text = "Test Message"
        '
        'rdoDataType
        '
        Me.rdoDataType.BusinessObjectEvaluated = True
        Me.rdoDataType.Controls.Add(Me.RadioButton1)
        Me.rdoDataType.Controls.Add(Me.RadioButton2)
        Me.rdoDataType.Location = New System.Drawing.Point(10, 14)
        Me.rdoDataType.Name = "rdoDataType"
        Me.rdoDataType.Size = New System.Drawing.Size(157, 28)
        Me.rdoDataType.TabIndex = 3
        Me.rdoDataType.Value = 1
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(3, 6)
        Me.RadioButton1.MyValue = 1
        Me.RadioButton1.MyValueInitialized = True
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Character"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(86, 6)
        Me.RadioButton2.MyValue = 2
        Me.RadioButton2.MyValueInitialized = True
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Numeric"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rdoDataType)
        Me.GroupBox6.Controls.Add(Me.cmdTestMessage)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 482)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(296, 50)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Test Values"
        '
        'MessageProjects
        '
        Me.MessageProjects.ParentContainer = Me
        Me.MessageProjects.SynchronizingObject = Me
        '
        'MessageLanguages
        '
        Me.MessageLanguages.ParentContainer = Me
        Me.MessageLanguages.SynchronizingObject = Me
        '
        'MessageItemEditorDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowSaveChangesMessage = False
        Me.ClientSize = New System.Drawing.Size(640, 543)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdHeader)
        Me.ErrorProviderIconAlignment = System.Windows.Forms.ErrorIconAlignment.TopRight
        Me.ErrorProviderIconPadding = -15
        Me.FocusControlOnAdd = Me.txtKey
        Me.FocusControlOnEdit = Me.txtMessage
        Me.Name = "MessageItemEditorDialog"
        Me.PrimaryBusinessObject = Me.MessageItems
        Me.Text = ChrW(160)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtEventID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.txtTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.rdoDataType.ResumeLayout(False)
        Me.rdoDataType.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MessageItems As SFMessaging.MessageItemsBO
    Friend WithEvents grdHeader As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents GroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents txtKey As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cmdCopyToClipboard As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cboLanguage As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents Label3 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cmdCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents txtMessage As MicroFour.StrataFrame.UI.Windows.Forms.RichTextbox
    Friend WithEvents RichTextToolStrip1 As MicroFour.StrataFrame.UI.Windows.Forms.RichTextToolStrip
    Friend WithEvents GroupBox2 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents cmdGenerate As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents Label5 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents GroupBox3 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents Label7 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label6 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label4 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cboFunction As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents cboSound As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents txtCaptions As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label9 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label10 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtTimeout As MicroFour.StrataFrame.UI.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox5 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents cmdSave As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents cboTitle As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents txtEventID As MicroFour.StrataFrame.UI.Windows.Forms.NumericUpDown
    Friend WithEvents cmdTestMessage As System.Windows.Forms.Button
    Friend WithEvents cboHeight As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents cboWidth As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents Label11 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label8 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents rdoDataType As MicroFour.StrataFrame.UI.Windows.Forms.RadioButtonGroup
    Friend WithEvents RadioButton1 As MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As MicroFour.StrataFrame.UI.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents MessageProjects As MessageProjectsBO
    Friend WithEvents MessageLanguages As MessageLanguagesBO
    Friend WithEvents cboIcon As SFMessaging.MessageIconCombo
End Class
