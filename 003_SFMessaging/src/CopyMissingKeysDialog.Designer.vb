<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CopyMissingKeysDialog
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        Call MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CopyMissingKeysDialog))
        Me.MessageItems = New SFMessaging.MessageItemsBO(Me.components)
        Me.wizCopy = New MicroFour.StrataFrame.UI.Windows.Forms.WizardControl()
        Me.PageMissingKeys = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.PageLoadingKeys = New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage()
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ListView1 = New MicroFour.StrataFrame.UI.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        CType(Me.wizCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wizCopy.SuspendLayout()
        CType(Me.PageMissingKeys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PageMissingKeys.SuspendLayout()
        CType(Me.PageLoadingKeys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PageLoadingKeys.SuspendLayout()
        Me.SuspendLayout()
        '
        'MessageItems
        '
        Me.MessageItems.ManageUIReadOnlyState = False
        Me.MessageItems.ParentContainer = Me
        Me.MessageItems.SynchronizingObject = Me
        Me.MessageItems.UpdateConcurrencyType = MicroFour.StrataFrame.Data.ConcurrencyTypeOptions.OptimisticAllFields
        '
        'wizCopy
        '
        Me.wizCopy.Controls.Add(Me.PageMissingKeys)
        Me.wizCopy.Controls.Add(Me.PageLoadingKeys)
        Me.wizCopy.DefaultHeaderDetailText = "Use the options below to copy over all of the missing keys from one language to" & _
    " another."
        Me.wizCopy.DefaultHeaderImage = CType(resources.GetObject("wizCopy.DefaultHeaderImage"), System.Drawing.Image)
        Me.wizCopy.DefaultHeaderTitle = "Missing Keys Mass Copy"
        Me.wizCopy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wizCopy.FooterGradientBegin = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.wizCopy.FooterGradientEnd = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.wizCopy.HeaderDetailFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.wizCopy.HeaderTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.wizCopy.Location = New System.Drawing.Point(0, 0)
        Me.wizCopy.Name = "wizCopy"
        Me.wizCopy.PageCollection.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.WizardPage() {Me.PageMissingKeys, Me.PageLoadingKeys})
        Me.wizCopy.ParentContainer = Me
        Me.wizCopy.SeparatorGradientBegin = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.wizCopy.SeparatorGradientEnd = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.wizCopy.ShowPageNumbersInDesigner = True
        Me.wizCopy.Size = New System.Drawing.Size(650, 493)
        Me.wizCopy.TabIndex = 1
        '
        'PageMissingKeys
        '
        Me.PageMissingKeys.Controls.Add(Me.ListView1)
        Me.PageMissingKeys.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageMissingKeys.GradientBegin = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PageMissingKeys.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PageMissingKeys.Location = New System.Drawing.Point(0, 60)
        Me.PageMissingKeys.Name = "PageMissingKeys"
        Me.PageMissingKeys.PageDescription = "MissingKeys"
        Me.PageMissingKeys.ParentContainer = Me
        Me.PageMissingKeys.PropertyToLocalize = "HeaderTitle"
        Me.PageMissingKeys.RenderAsSolidBackground = True
        Me.PageMissingKeys.SeparatorGradientBegin = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PageMissingKeys.SeparatorGradientEnd = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.PageMissingKeys.Size = New System.Drawing.Size(650, 388)
        Me.PageMissingKeys.TabIndex = 0
        Me.PageMissingKeys.WelcomePageImage = CType(resources.GetObject("PageMissingKeys.WelcomePageImage"), System.Drawing.Image)
        '
        'PageLoadingKeys
        '
        Me.PageLoadingKeys.Controls.Add(Me.ProgressBar1)
        Me.PageLoadingKeys.Controls.Add(Me.Label1)
        Me.PageLoadingKeys.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageLoadingKeys.GradientBegin = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PageLoadingKeys.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PageLoadingKeys.Location = New System.Drawing.Point(0, 60)
        Me.PageLoadingKeys.Name = "PageLoadingKeys"
        Me.PageLoadingKeys.PageDescription = "LoadingKeys"
        Me.PageLoadingKeys.ParentContainer = Me
        Me.PageLoadingKeys.PropertyToLocalize = "HeaderTitle"
        Me.PageLoadingKeys.RenderAsSolidBackground = True
        Me.PageLoadingKeys.SeparatorGradientBegin = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PageLoadingKeys.SeparatorGradientEnd = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.PageLoadingKeys.Size = New System.Drawing.Size(650, 388)
        Me.PageLoadingKeys.TabIndex = 0
        Me.PageLoadingKeys.WelcomePageImage = CType(resources.GetObject("PageLoadingKeys.WelcomePageImage"), System.Drawing.Image)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(307, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Searching for missing keys, please wait..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 36)
        Me.ProgressBar1.MarqueeAnimationSpeed = 80
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(626, 14)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 1
        '
        'ListView1
        '
        Me.ListView1.AutoColumnSort = True
        Me.ListView1.CausesValidation = False
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.DefaultSortColumn = 1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ParentContainer = Me
        Me.ListView1.Size = New System.Drawing.Size(650, 388)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 24
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Key Name"
        Me.ColumnHeader2.Width = 454
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Type"
        Me.ColumnHeader3.Width = 100
        '
        'CopyMissingKeysDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoShowDeleteConfirmation = False
        Me.AutoShowSaveChangesMessage = False
        Me.ClientSize = New System.Drawing.Size(650, 493)
        Me.Controls.Add(Me.wizCopy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "CopyMissingKeysDialog"
        Me.PrimaryBusinessObject = Me.MessageItems
        Me.Text = " "
        CType(Me.wizCopy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wizCopy.ResumeLayout(False)
        CType(Me.PageMissingKeys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PageMissingKeys.ResumeLayout(False)
        CType(Me.PageLoadingKeys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PageLoadingKeys.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MessageItems As SFMessaging.MessageItemsBO
    Friend WithEvents wizCopy As MicroFour.StrataFrame.UI.Windows.Forms.WizardControl
    Friend WithEvents PageLoadingKeys As MicroFour.StrataFrame.UI.Windows.Forms.WizardPage
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents PageMissingKeys As MicroFour.StrataFrame.UI.Windows.Forms.WizardPage
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ListView1 As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
