<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientTranslationEditor
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grdHeader = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.MessageItemsForTranslations = New SFMessaging.MessageItemsForTranslationsBO(Me.components)
        Me.lstItems = New MicroFour.StrataFrame.UI.Windows.Forms.ListView()
        Me.colKey = New System.Windows.Forms.ColumnHeader()
        Me.colType = New System.Windows.Forms.ColumnHeader()
        Me.colTitle = New System.Windows.Forms.ColumnHeader()
        Me.colText = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.txtNewTitle = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.txtNewText = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox()
        Me.chkComplete = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox()
        Me.cmdOpen = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdSave = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdClose = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'grdHeader
        '
        Me.grdHeader.DetailText = "Open a translation package, translate its items and save them back into the package."
        Me.grdHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdHeader.Name = "grdHeader"
        Me.grdHeader.Size = New System.Drawing.Size(640, 60)
        Me.grdHeader.TabStop = False
        Me.grdHeader.Title = "Translate Package"
        '
        'MessageItemsForTranslations
        '
        Me.MessageItemsForTranslations.ManageUIReadOnlyState = False
        Me.MessageItemsForTranslations.ParentContainer = Me
        Me.MessageItemsForTranslations.SynchronizingObject = Me
        '
        'lstItems
        '
        Me.lstItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colKey, Me.colType, Me.colTitle, Me.colText})
        Me.lstItems.FullRowSelect = True
        Me.lstItems.HideSelection = False
        Me.lstItems.Location = New System.Drawing.Point(8, 68)
        Me.lstItems.MultiSelect = False
        Me.lstItems.Name = "lstItems"
        Me.lstItems.ParentContainer = Me
        Me.lstItems.PopulateOnFormLoad = MicroFour.StrataFrame.UI.PopulateOnLoadOptions.Never
        Me.lstItems.Size = New System.Drawing.Size(624, 220)
        Me.lstItems.TabIndex = 0
        Me.lstItems.View = System.Windows.Forms.View.Details
        Me.colKey.Text = "Key"
        Me.colKey.Width = 150
        Me.colType.Text = "Type"
        Me.colType.Width = 80
        Me.colTitle.Text = "Title"
        Me.colTitle.Width = 130
        Me.colText.Text = "Text"
        Me.colText.Width = 240
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 299)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "New Title:"
        '
        'txtNewTitle
        '
        Me.txtNewTitle.BindingField = "msg_new_title"
        Me.txtNewTitle.BusinessObject = Me.MessageItemsForTranslations
        Me.txtNewTitle.Location = New System.Drawing.Point(80, 296)
        Me.txtNewTitle.Name = "txtNewTitle"
        Me.txtNewTitle.Size = New System.Drawing.Size(552, 20)
        Me.txtNewTitle.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 325)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "New Text:"
        '
        'txtNewText
        '
        Me.txtNewText.BindingField = "msg_new_text"
        Me.txtNewText.BusinessObject = Me.MessageItemsForTranslations
        Me.txtNewText.Location = New System.Drawing.Point(80, 322)
        Me.txtNewText.Multiline = True
        Me.txtNewText.Name = "txtNewText"
        Me.txtNewText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNewText.Size = New System.Drawing.Size(552, 90)
        Me.txtNewText.TabIndex = 2
        '
        'chkComplete
        '
        Me.chkComplete.AutoSize = True
        Me.chkComplete.BindingField = "msg_new_complete"
        Me.chkComplete.BusinessObject = Me.MessageItemsForTranslations
        Me.chkComplete.Location = New System.Drawing.Point(80, 418)
        Me.chkComplete.Name = "chkComplete"
        Me.chkComplete.TabIndex = 3
        Me.chkComplete.Text = "Translation complete"
        '
        'cmdOpen
        '
        Me.cmdOpen.Location = New System.Drawing.Point(8, 448)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(110, 23)
        Me.cmdOpen.TabIndex = 4
        Me.cmdOpen.Text = "&Open Package..."
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(476, 448)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "&Save"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(557, 448)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "&Close"
        '
        'dlgOpen
        '
        Me.dlgOpen.DefaultExt = "tpe"
        Me.dlgOpen.Filter = "Translation Package|*.tpe"
        Me.dlgOpen.Title = "Open Translation Package"
        '
        'ClientTranslationEditor
        '
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.chkComplete)
        Me.Controls.Add(Me.txtNewText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNewTitle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstItems)
        Me.Controls.Add(Me.grdHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ClientTranslationEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Translate Package"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents grdHeader As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents MessageItemsForTranslations As SFMessaging.MessageItemsForTranslationsBO
    Friend WithEvents lstItems As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents colKey As System.Windows.Forms.ColumnHeader
    Friend WithEvents colType As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colText As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtNewTitle As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtNewText As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents chkComplete As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents cmdOpen As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdSave As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdClose As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
End Class
