<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageMain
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
        Dim ThemedLinkMenuItem3 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageMain))
        Dim ThemedLinkMenuItem4 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem
        Dim ThemedLinkMenuItem5 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem
        Dim ThemedLinkMenuItem6 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem
        Dim ThemedLinkMenuItem7 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem
        Dim ThemedLinkMenuItem8 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem
        Dim ThemedLinkMenuItem9 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.tcActions = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedContainer
        Me.tlmActions = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenu
        Me.tcProfiles = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedContainer
        Me.tlmOpenProfiles = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenu
        Me.DefaultApplicationTheme1 = New MicroFour.StrataFrame.UI.Windows.Forms.DefaultApplicationTheme(Me.components)
        Me.cmsTranslations = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedContextMenuStrip(Me.components)
        Me.cmi_Translate_Projects = New System.Windows.Forms.ToolStripMenuItem
        Me.cmi_Translate_Import = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.cmi_Translate_Translate = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsSetup = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedContextMenuStrip(Me.components)
        Me.mi_Setup_DatabaseConnection = New System.Windows.Forms.ToolStripMenuItem
        Me.mi_Setup_About = New System.Windows.Forms.ToolStripMenuItem
        Me.MainHeaderControl1 = New SFMessaging.MainHeaderControl
        Me.ThemedPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.tcActions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcActions.SuspendLayout()
        CType(Me.tcProfiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcProfiles.SuspendLayout()
        Me.cmsTranslations.SuspendLayout()
        Me.cmsSetup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.FlowLayoutPanel1)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 68)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.RenderAsSolidBackground = True
        Me.ThemedPanel1.Size = New System.Drawing.Size(197, 606)
        Me.ThemedPanel1.TabIndex = 5
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.tcActions)
        Me.FlowLayoutPanel1.Controls.Add(Me.tcProfiles)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(197, 606)
        Me.FlowLayoutPanel1.TabIndex = 5
        '
        'tcActions
        '
        Me.tcActions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcActions.CloseButtonStyle = MicroFour.StrataFrame.UI.CloseButtonType.None
        Me.tcActions.Controls.Add(Me.tlmActions)
        Me.tcActions.Location = New System.Drawing.Point(3, 3)
        Me.tcActions.Name = "tcActions"
        Me.tcActions.ParentContainer = Me
        Me.tcActions.Size = New System.Drawing.Size(190, 226)
        Me.tcActions.TabIndex = 5
        Me.tcActions.Title = "Actions"
        '
        'tlmActions
        '
        Me.tlmActions.BorderColor = System.Drawing.Color.White
        Me.tlmActions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlmActions.GradientBegin = System.Drawing.Color.White
        Me.tlmActions.GradientEnd = System.Drawing.Color.White
        ThemedLinkMenuItem3.ItemImage = CType(resources.GetObject("ThemedLinkMenuItem8.ItemImage"), System.Drawing.Image)
        ThemedLinkMenuItem3.Key = "NewProject"
        ThemedLinkMenuItem3.Title = "New Project"
        ThemedLinkMenuItem4.ItemImage = CType(resources.GetObject("ThemedLinkMenuItem9.ItemImage"), System.Drawing.Image)
        ThemedLinkMenuItem4.Key = "OpenProject"
        ThemedLinkMenuItem4.Title = "Open Project"
        ThemedLinkMenuItem5.ItemType = MicroFour.StrataFrame.UI.Windows.Forms.LinkMenuItemType.Separator
        ThemedLinkMenuItem5.Key = "Project_Sep"
        ThemedLinkMenuItem5.Title = ""
        ThemedLinkMenuItem6.ItemImage = CType(resources.GetObject("ThemedLinkMenuItem11.ItemImage"), System.Drawing.Image)
        ThemedLinkMenuItem6.Key = "Translations"
        ThemedLinkMenuItem6.RightGlyph = MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuGlyph.ExpandingMenu
        ThemedLinkMenuItem6.Title = "Translations"
        ThemedLinkMenuItem7.ItemImage = CType(resources.GetObject("ThemedLinkMenuItem12.ItemImage"), System.Drawing.Image)
        ThemedLinkMenuItem7.Key = "Repository"
        ThemedLinkMenuItem7.Title = "Common Repository"
        ThemedLinkMenuItem8.ItemType = MicroFour.StrataFrame.UI.Windows.Forms.LinkMenuItemType.Separator
        ThemedLinkMenuItem8.Key = "Options_Sep"
        ThemedLinkMenuItem8.Title = ""
        ThemedLinkMenuItem9.ItemImage = CType(resources.GetObject("ThemedLinkMenuItem14.ItemImage"), System.Drawing.Image)
        ThemedLinkMenuItem9.Key = "Setup"
        ThemedLinkMenuItem9.RightGlyph = MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuGlyph.ExpandingMenu
        ThemedLinkMenuItem9.Title = "Setup"
        Me.tlmActions.ItemCollection.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuItem() {ThemedLinkMenuItem3, ThemedLinkMenuItem4, ThemedLinkMenuItem5, ThemedLinkMenuItem6, ThemedLinkMenuItem7, ThemedLinkMenuItem8, ThemedLinkMenuItem9})
        Me.tlmActions.ItemHeight = 20
        Me.tlmActions.ItemTextDownColor = System.Drawing.Color.Purple
        Me.tlmActions.ItemTextHoverColor = System.Drawing.Color.Blue
        Me.tlmActions.ItemTextNormalColor = System.Drawing.Color.Blue
        Me.tlmActions.LinkedPanelManager = Nothing
        Me.tlmActions.LinkItemBehavior = MicroFour.StrataFrame.UI.Windows.Forms.LinkMenuItemBehavior.NavigateOnly
        Me.tlmActions.Location = New System.Drawing.Point(2, 27)
        Me.tlmActions.Name = "tlmActions"
        Me.tlmActions.NoItemsText = "No actions available..."
        Me.tlmActions.ShowNoItemsText = True
        Me.tlmActions.Size = New System.Drawing.Size(186, 197)
        Me.tlmActions.SubItemBackgroundGradientEnd = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tlmActions.TabIndex = 2
        Me.tlmActions.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Disabled
        '
        'tcProfiles
        '
        Me.tcProfiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcProfiles.CloseButtonStyle = MicroFour.StrataFrame.UI.CloseButtonType.None
        Me.tcProfiles.Controls.Add(Me.tlmOpenProfiles)
        Me.tcProfiles.Location = New System.Drawing.Point(3, 235)
        Me.tcProfiles.Name = "tcProfiles"
        Me.tcProfiles.ParentContainer = Me
        Me.tcProfiles.Size = New System.Drawing.Size(190, 158)
        Me.tcProfiles.TabIndex = 6
        Me.tcProfiles.Title = "Open Windows"
        '
        'tlmOpenProfiles
        '
        Me.tlmOpenProfiles.BorderColor = System.Drawing.Color.White
        Me.tlmOpenProfiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlmOpenProfiles.GradientBegin = System.Drawing.Color.White
        Me.tlmOpenProfiles.GradientEnd = System.Drawing.Color.White
        Me.tlmOpenProfiles.ItemHeight = 20
        Me.tlmOpenProfiles.ItemTextDownColor = System.Drawing.Color.Purple
        Me.tlmOpenProfiles.ItemTextHoverColor = System.Drawing.Color.Blue
        Me.tlmOpenProfiles.ItemTextNormalColor = System.Drawing.Color.Blue
        Me.tlmOpenProfiles.LinkedPanelManager = Nothing
        Me.tlmOpenProfiles.LinkItemBehavior = MicroFour.StrataFrame.UI.Windows.Forms.LinkMenuItemBehavior.NavigateOnly
        Me.tlmOpenProfiles.Location = New System.Drawing.Point(2, 27)
        Me.tlmOpenProfiles.Name = "tlmOpenProfiles"
        Me.tlmOpenProfiles.NoItemsText = "No windows open..."
        Me.tlmOpenProfiles.ShowNoItemsText = True
        Me.tlmOpenProfiles.Size = New System.Drawing.Size(186, 129)
        Me.tlmOpenProfiles.SubItemBackgroundGradientEnd = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tlmOpenProfiles.TabIndex = 2
        Me.tlmOpenProfiles.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.Disabled
        '
        'DefaultApplicationTheme1
        '
        Me.DefaultApplicationTheme1.SynchronizingObject = Me
        Me.DefaultApplicationTheme1.Theme = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeName.Professional2007_Light
        '
        'cmsTranslations
        '
        Me.cmsTranslations.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmi_Translate_Projects, Me.cmi_Translate_Import, Me.ToolStripSeparator7, Me.cmi_Translate_Translate})
        Me.cmsTranslations.Name = "cmsTranslations"
        Me.cmsTranslations.Size = New System.Drawing.Size(229, 76)
        '
        'cmi_Translate_Projects
        '
        Me.cmi_Translate_Projects.Image = CType(resources.GetObject("cmi_Translate_Projects.Image"), System.Drawing.Image)
        Me.cmi_Translate_Projects.Name = "cmi_Translate_Projects"
        Me.cmi_Translate_Projects.Size = New System.Drawing.Size(228, 22)
        Me.cmi_Translate_Projects.Text = "Translation &Projects"
        '
        'cmi_Translate_Import
        '
        Me.cmi_Translate_Import.Image = CType(resources.GetObject("cmi_Translate_Import.Image"), System.Drawing.Image)
        Me.cmi_Translate_Import.Name = "cmi_Translate_Import"
        Me.cmi_Translate_Import.Size = New System.Drawing.Size(228, 22)
        Me.cmi_Translate_Import.Text = "&Import Translation Package..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(225, 6)
        '
        'cmi_Translate_Translate
        '
        Me.cmi_Translate_Translate.Image = CType(resources.GetObject("cmi_Translate_Translate.Image"), System.Drawing.Image)
        Me.cmi_Translate_Translate.Name = "cmi_Translate_Translate"
        Me.cmi_Translate_Translate.Size = New System.Drawing.Size(228, 22)
        Me.cmi_Translate_Translate.Text = "&Translate..."
        '
        'cmsSetup
        '
        Me.cmsSetup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mi_Setup_DatabaseConnection, Me.mi_Setup_About})
        Me.cmsSetup.Name = "cmsSetup"
        Me.cmsSetup.Size = New System.Drawing.Size(188, 48)
        '
        'mi_Setup_DatabaseConnection
        '
        Me.mi_Setup_DatabaseConnection.Image = CType(resources.GetObject("mi_Setup_DatabaseConnection.Image"), System.Drawing.Image)
        Me.mi_Setup_DatabaseConnection.Name = "mi_Setup_DatabaseConnection"
        Me.mi_Setup_DatabaseConnection.Size = New System.Drawing.Size(187, 22)
        Me.mi_Setup_DatabaseConnection.Text = "Database Connection"
        '
        'mi_Setup_About
        '
        Me.mi_Setup_About.Image = CType(resources.GetObject("mi_Setup_About.Image"), System.Drawing.Image)
        Me.mi_Setup_About.Name = "mi_Setup_About"
        Me.mi_Setup_About.Size = New System.Drawing.Size(187, 22)
        Me.mi_Setup_About.Text = "About"
        '
        'MainHeaderControl1
        '
        Me.MainHeaderControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MainHeaderControl1.Location = New System.Drawing.Point(0, 0)
        Me.MainHeaderControl1.Name = "MainHeaderControl1"
        Me.MainHeaderControl1.Size = New System.Drawing.Size(860, 68)
        Me.MainHeaderControl1.TabIndex = 6
        '
        'MessageMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 674)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.Controls.Add(Me.MainHeaderControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MessageMain"
        Me.RegistryRepositoryKey = "HKEY_LOCAL_MACHINE\SOFTWARE\MicroFour\Messaging"
        Me.ShowInTaskbar = True
        Me.Text = "Messaging Editor"
        Me.ThemedPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.tcActions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcActions.ResumeLayout(False)
        CType(Me.tcProfiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcProfiles.ResumeLayout(False)
        Me.cmsTranslations.ResumeLayout(False)
        Me.cmsSetup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tcActions As MicroFour.StrataFrame.UI.Windows.Forms.ThemedContainer
    Friend WithEvents tlmActions As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenu
    Friend WithEvents tcProfiles As MicroFour.StrataFrame.UI.Windows.Forms.ThemedContainer
    Friend WithEvents tlmOpenProfiles As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenu
    Friend WithEvents DefaultApplicationTheme1 As MicroFour.StrataFrame.UI.Windows.Forms.DefaultApplicationTheme
    Friend WithEvents cmsTranslations As MicroFour.StrataFrame.UI.Windows.Forms.ThemedContextMenuStrip
    Friend WithEvents cmi_Translate_Projects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmi_Translate_Import As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmi_Translate_Translate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsSetup As MicroFour.StrataFrame.UI.Windows.Forms.ThemedContextMenuStrip
    Friend WithEvents mi_Setup_DatabaseConnection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mi_Setup_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainHeaderControl1 As MainHeaderControl

End Class
