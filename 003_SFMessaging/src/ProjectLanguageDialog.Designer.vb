<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectLanguageDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectLanguageDialog))
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.GroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.chkBase = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
        Me.MessageLanguages = New SFMessaging.MessageLanguagesBO(Me.components)
        Me.cboLanguage = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.GroupBox2 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.Textbox5 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label5 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Textbox3 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Textbox4 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Textbox2 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Textbox1 = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.cmdCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.cmdOK = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.cboSpellCheck = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.ThemedPanel1.SuspendLayout()
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox1.SuspendLayout()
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
        Me.GradientFormHeader1.Size = New System.Drawing.Size(437, 40)
        Me.GradientFormHeader1.TabIndex = 0
        Me.GradientFormHeader1.TabStop = False
        Me.GradientFormHeader1.Title = "Language Properties"
        Me.GradientFormHeader1.UseAlternateThemeColors = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkBase)
        Me.GroupBox1.Controls.Add(Me.cboLanguage)
        Me.GroupBox1.FillBody = False
        Me.GroupBox1.Location = New System.Drawing.Point(8, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.ParentContainer = Me
        Me.GroupBox1.Size = New System.Drawing.Size(420, 73)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Active
        Me.GroupBox1.Title = "Language"
        Me.GroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Narrow
        Me.GroupBox1.TransparentBackground = False
        '
        'chkBase
        '
        Me.chkBase.AutoSize = True
        Me.chkBase.BindingField = "lng_baselanguage"
        Me.chkBase.BusinessObject = Me.MessageLanguages
        Me.chkBase.BusinessObjectEvaluated = True
        Me.chkBase.Location = New System.Drawing.Point(14, 49)
        Me.chkBase.Name = "chkBase"
        Me.chkBase.ParentContainer = Me
        Me.chkBase.Size = New System.Drawing.Size(236, 17)
        Me.chkBase.TabIndex = 1
        Me.chkBase.Text = "Default Region Code for Selected Language"
        '
        'MessageLanguages
        '
        Me.MessageLanguages.ParentContainer = Me
        Me.MessageLanguages.SynchronizingObject = Me
        '
        'cboLanguage
        '
        Me.cboLanguage.BindingField = "lng_codepage"
        Me.cboLanguage.BusinessObject = Me.MessageLanguages
        Me.cboLanguage.BusinessObjectEvaluated = True
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(14, 20)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.ParentContainer = Me
        Me.cboLanguage.Size = New System.Drawing.Size(392, 21)
        Me.cboLanguage.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Textbox5)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Textbox3)
        Me.GroupBox2.Controls.Add(Me.Textbox4)
        Me.GroupBox2.Controls.Add(Me.Textbox2)
        Me.GroupBox2.Controls.Add(Me.Textbox1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.FillBody = False
        Me.GroupBox2.Location = New System.Drawing.Point(8, 124)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.ParentContainer = Me
        Me.GroupBox2.Size = New System.Drawing.Size(420, 103)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Active
        Me.GroupBox2.Title = "Defaults"
        Me.GroupBox2.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Narrow
        Me.GroupBox2.TransparentBackground = False
        '
        'Textbox5
        '
        Me.Textbox5.BindingEditable = True
        Me.Textbox5.BindingField = "lng_EventId"
        Me.Textbox5.BusinessObject = Me.MessageLanguages
        Me.Textbox5.BusinessObjectEvaluated = True
        Me.Textbox5.Location = New System.Drawing.Point(59, 70)
        Me.Textbox5.Name = "Textbox5"
        Me.Textbox5.Size = New System.Drawing.Size(138, 20)
        Me.Textbox5.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.IgnoreManageReadOnlyState = True
        Me.Label5.Location = New System.Drawing.Point(1, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.ParentContainer = Me
        Me.Label5.Size = New System.Drawing.Size(53, 23)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Event Id:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Textbox3
        '
        Me.Textbox3.BindingEditable = True
        Me.Textbox3.BindingField = "lng_retry"
        Me.Textbox3.BusinessObject = Me.MessageLanguages
        Me.Textbox3.BusinessObjectEvaluated = True
        Me.Textbox3.Location = New System.Drawing.Point(268, 44)
        Me.Textbox3.Name = "Textbox3"
        Me.Textbox3.Size = New System.Drawing.Size(138, 20)
        Me.Textbox3.TabIndex = 9
        '
        'Textbox4
        '
        Me.Textbox4.BindingEditable = True
        Me.Textbox4.BindingField = "lng_cancel"
        Me.Textbox4.BusinessObject = Me.MessageLanguages
        Me.Textbox4.BusinessObjectEvaluated = True
        Me.Textbox4.Location = New System.Drawing.Point(268, 18)
        Me.Textbox4.Name = "Textbox4"
        Me.Textbox4.Size = New System.Drawing.Size(138, 20)
        Me.Textbox4.TabIndex = 7
        '
        'Textbox2
        '
        Me.Textbox2.BindingEditable = True
        Me.Textbox2.BindingField = "lng_no"
        Me.Textbox2.BusinessObject = Me.MessageLanguages
        Me.Textbox2.BusinessObjectEvaluated = True
        Me.Textbox2.Location = New System.Drawing.Point(59, 44)
        Me.Textbox2.Name = "Textbox2"
        Me.Textbox2.Size = New System.Drawing.Size(138, 20)
        Me.Textbox2.TabIndex = 3
        '
        'Textbox1
        '
        Me.Textbox1.BindingEditable = True
        Me.Textbox1.BindingField = "lng_yes"
        Me.Textbox1.BusinessObject = Me.MessageLanguages
        Me.Textbox1.BusinessObjectEvaluated = True
        Me.Textbox1.Location = New System.Drawing.Point(59, 18)
        Me.Textbox1.Name = "Textbox1"
        Me.Textbox1.Size = New System.Drawing.Size(138, 20)
        Me.Textbox1.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.IgnoreManageReadOnlyState = True
        Me.Label4.Location = New System.Drawing.Point(212, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.ParentContainer = Me
        Me.Label4.Size = New System.Drawing.Size(51, 23)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Retry:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.IgnoreManageReadOnlyState = True
        Me.Label3.Location = New System.Drawing.Point(212, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.ParentContainer = Me
        Me.Label3.Size = New System.Drawing.Size(51, 23)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Cancel:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.Location = New System.Drawing.Point(28, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(26, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "No:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(19, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(35, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Yes:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(353, 305)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.ParentContainer = Me
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(272, 305)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.ParentContainer = Me
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "&OK"
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.ThemedGroupBox1)
        Me.ThemedPanel1.Controls.Add(Me.GroupBox1)
        Me.ThemedPanel1.Controls.Add(Me.GroupBox2)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.RenderAsSolidBackground = True
        Me.ThemedPanel1.Size = New System.Drawing.Size(437, 340)
        Me.ThemedPanel1.TabIndex = 5
        '
        'ThemedGroupBox1
        '
        Me.ThemedGroupBox1.Controls.Add(Me.cboSpellCheck)
        Me.ThemedGroupBox1.FillBody = False
        Me.ThemedGroupBox1.Location = New System.Drawing.Point(8, 233)
        Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
        Me.ThemedGroupBox1.ParentContainer = Me
        Me.ThemedGroupBox1.Size = New System.Drawing.Size(420, 56)
        Me.ThemedGroupBox1.TabIndex = 3
        Me.ThemedGroupBox1.TabStop = False
        Me.ThemedGroupBox1.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Active
        Me.ThemedGroupBox1.Title = "Spell Checking Language"
        Me.ThemedGroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Narrow
        Me.ThemedGroupBox1.TransparentBackground = False
        '
        'cboSpellCheck
        '
        Me.cboSpellCheck.BindingField = "lng_SpellerLanguage"
        Me.cboSpellCheck.BusinessObject = Me.MessageLanguages
        Me.cboSpellCheck.BusinessObjectEvaluated = True
        Me.cboSpellCheck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSpellCheck.FormattingEnabled = True
        Me.cboSpellCheck.Location = New System.Drawing.Point(14, 22)
        Me.cboSpellCheck.Name = "cboSpellCheck"
        Me.cboSpellCheck.ParentContainer = Me
        Me.cboSpellCheck.PopulationEnumName = "SFMessaging.SpellerLanguages"
        Me.cboSpellCheck.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.SpecificEnumType
        Me.cboSpellCheck.Size = New System.Drawing.Size(392, 21)
        Me.cboSpellCheck.TabIndex = 1
        '
        'ProjectLanguageDialog
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowSaveChangesMessage = False
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(437, 340)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.IsChildForm = True
        Me.Name = "ProjectLanguageDialog"
        Me.PrimaryBusinessObject = Me.MessageLanguages
        Me.Text = Global.Microsoft.VisualBasic.ChrW(160)
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ThemedPanel1.ResumeLayout(False)
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents GroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents cboLanguage As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents chkBase As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents MessageLanguages As SFMessaging.MessageLanguagesBO
    Friend WithEvents GroupBox2 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents cmdOK As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents Textbox3 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Textbox4 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Textbox2 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Textbox1 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label4 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label3 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Textbox5 As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label5 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents ThemedGroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents cboSpellCheck As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
End Class
