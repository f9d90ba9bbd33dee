<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextValueDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextValueDialog))
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings()
        Me.grdHeader = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.GroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.txtData = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.MessageItems = New SFMessaging.MessageItemsBO(Me.components)
        Me.cmdCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdOK = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.MessageProjects = New SFMessaging.MessageProjectsBO(Me.components)
        Me.GroupBox2 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.cboLanguage = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.MessageLanguages = New SFMessaging.MessageLanguagesBO(Me.components)
        Me.GroupBox3 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.txtKey = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.GroupBox4 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.cboTitle = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdHeader
        '
        Me.grdHeader.DetailText = "Maintain the text value information below."
        Me.grdHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdHeader.HeaderImage = CType(resources.GetObject("grdHeader.HeaderImage"), System.Drawing.Image)
        Me.grdHeader.Location = New System.Drawing.Point(0, 0)
        Me.grdHeader.Name = "grdHeader"
        Me.grdHeader.Size = New System.Drawing.Size(465, 60)
        Me.grdHeader.TabIndex = 1
        Me.grdHeader.Title = "Text Value Maintenance"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtData)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 226)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 101)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Text String Value"
        '
        'txtData
        '
        Me.txtData.BindingEditable = True
        Me.txtData.BindingField = "msg_text"
        Me.txtData.BusinessObject = Me.MessageItems
        Me.txtData.BusinessObjectEvaluated = True
        Me.txtData.Location = New System.Drawing.Point(13, 18)
        Me.txtData.Multiline = True
        Me.txtData.Name = "txtData"
        Me.txtData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtData.Size = New System.Drawing.Size(423, 72)
        Me.txtData.TabIndex = 0
        '
        'MessageItems
        '
        Me.MessageItems.ParentContainer = Me
        Me.MessageItems.SynchronizingObject = Me
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(380, 340)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(299, 340)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "&Save"
        '
        'MessageProjects
        '
        Me.MessageProjects.ParentContainer = Me
        Me.MessageProjects.SynchronizingObject = Me
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboLanguage)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 118)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(448, 48)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Language"
        '
        'cboLanguage
        '
        Me.cboLanguage.BindingField = "msg_language"
        Me.cboLanguage.BusinessObject = Me.MessageItems
        Me.cboLanguage.BusinessObjectEvaluated = True
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(13, 18)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.ParentContainer = Me
        Me.cboLanguage.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.Database
        Me.cboLanguage.Size = New System.Drawing.Size(423, 21)
        Me.cboLanguage.TabIndex = 0
        '
        'MessageLanguages
        '
        Me.MessageLanguages.ParentContainer = Me
        Me.MessageLanguages.SynchronizingObject = Me
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtKey)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(448, 48)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Key"
        '
        'txtKey
        '
        Me.txtKey.BindingEditable = True
        Me.txtKey.BindingField = "msg_key"
        Me.txtKey.BusinessObject = Me.MessageItems
        Me.txtKey.BusinessObjectEvaluated = True
        Me.txtKey.Location = New System.Drawing.Point(13, 18)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(423, 20)
        Me.txtKey.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboTitle)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 172)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(448, 48)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Category"
        '
        'cboTitle
        '
        Me.cboTitle.BindingField = "msg_title"
        Me.cboTitle.BindingProperty = "Text"
        Me.cboTitle.BusinessObject = Me.MessageItems
        Me.cboTitle.BusinessObjectEvaluated = True
        Me.cboTitle.FormattingEnabled = True
        Me.cboTitle.Location = New System.Drawing.Point(13, 18)
        Me.cboTitle.MaxDropDownItems = 15
        Me.cboTitle.Name = "cboTitle"
        '
        'cboTitle.ParentContainer
        '
        Me.cboTitle.ParentContainer = Me
        ListPopulationSettings1.BusinessObjectType = "SFMessaging.MessageItemsBO"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"msg_title"})
        ListPopulationSettings1.FormatString = "{0}"
        ListPopulationSettings1.MethodToExecute = "FillDistinctApplicationTitles;System.Int32,MicroFour.StrataFrame.Messaging.MessageI" & _
        "temType"
        ListPopulationSettings1.ValueMember = "msg_title"
        Me.cboTitle.PopulationDataSourceSettings = ListPopulationSettings1
        Me.cboTitle.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.Database
        Me.cboTitle.Size = New System.Drawing.Size(423, 21)
        Me.cboTitle.TabIndex = 0
        '
        'TextValueDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowSaveChangesMessage = False
        Me.ClientSize = New System.Drawing.Size(465, 375)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdHeader)
        Me.FocusControlOnAdd = Me.txtKey
        Me.FocusControlOnEdit = Me.txtData
        Me.Name = "TextValueDialog"
        Me.PrimaryBusinessObject = Me.MessageItems
        Me.Text = " "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdHeader As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents GroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents txtData As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents cmdCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdOK As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents MessageItems As SFMessaging.MessageItemsBO
    Friend WithEvents MessageProjects As SFMessaging.MessageProjectsBO
    Friend WithEvents GroupBox2 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents cboLanguage As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents MessageLanguages As SFMessaging.MessageLanguagesBO
    Friend WithEvents GroupBox3 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents txtKey As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents GroupBox4 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents cboTitle As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
End Class
