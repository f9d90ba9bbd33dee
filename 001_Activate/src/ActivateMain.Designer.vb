<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivateMain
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
        Dim DetailWindowItem1 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem2 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem3 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem4 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem5 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem6 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim DetailWindowItem7 As MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem = New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivateMain))
        Me.grdHeader = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.cmdNext = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.GroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox()
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label()
        Me.lvDetail = New MicroFour.StrataFrame.UI.Windows.Forms.ListView()
        Me.colDetail = New System.Windows.Forms.ColumnHeader()
        Me.imgDetail = New System.Windows.Forms.ImageList(Me.components)
        Me.MainActivationClient = New MicroFour.StrataFrame.Extensibility.ActivationClient(Me.components)
        Me.cboActivationType = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.LicenseDetail = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedDetailWindow()
        Me.cboNetwork = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox()
        Me.lnkManual = New MicroFour.StrataFrame.UI.Windows.Forms.LinkLabel()
        Me.SaveLicenseRequest = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'grdHeader
        '
        Me.grdHeader.DetailText = "Activate one or more StrataFrame components below."
        Me.grdHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdHeader.HeaderImage = CType(resources.GetObject("grdHeader.HeaderImage"), System.Drawing.Image)
        Me.grdHeader.Location = New System.Drawing.Point(0, 0)
        Me.grdHeader.Name = "grdHeader"
        Me.grdHeader.PropertyToLocalize = "Title"
        Me.grdHeader.Size = New System.Drawing.Size(559, 60)
        Me.grdHeader.TabIndex = 0
        Me.grdHeader.TabStop = False
        Me.grdHeader.Title = "StrataFrame Activation"
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(391, 475)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.ParentContainer = Me
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 1
        Me.cmdNext.Text = "Start"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(472, 475)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.ParentContainer = Me
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.IgnoreManageReadOnlyState = True
        Me.GroupBox1.Location = New System.Drawing.Point(8, 460)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.ParentContainer = Me
        Me.GroupBox1.Size = New System.Drawing.Size(544, 7)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(8, 457)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "StrataFrame"
        '
        'lvDetail
        '
        Me.lvDetail.CausesValidation = False
        Me.lvDetail.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDetail})
        Me.lvDetail.FullRowSelect = True
        Me.lvDetail.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvDetail.HideSelection = False
        Me.lvDetail.Location = New System.Drawing.Point(8, 229)
        Me.lvDetail.MultiSelect = False
        Me.lvDetail.Name = "lvDetail"
        Me.lvDetail.ParentContainer = Me
        Me.lvDetail.Size = New System.Drawing.Size(544, 209)
        Me.lvDetail.SmallImageList = Me.imgDetail
        Me.lvDetail.TabIndex = 5
        Me.lvDetail.UseCompatibleStateImageBehavior = False
        Me.lvDetail.View = System.Windows.Forms.View.Details
        '
        'colDetail
        '
        Me.colDetail.Text = ""
        Me.colDetail.Width = 2500
        '
        'imgDetail
        '
        Me.imgDetail.ImageStream = CType(resources.GetObject("imgDetail.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgDetail.TransparentColor = System.Drawing.Color.Transparent
        Me.imgDetail.Images.SetKeyName(0, "error.png")
        Me.imgDetail.Images.SetKeyName(1, "information.png")
        Me.imgDetail.Images.SetKeyName(2, "inbox_into.png")
        Me.imgDetail.Images.SetKeyName(3, "outbox_out.png")
        Me.imgDetail.Images.SetKeyName(4, "plug_delete.png")
        Me.imgDetail.Images.SetKeyName(5, "plug.png")
        Me.imgDetail.Images.SetKeyName(6, "media_pause.png")
        Me.imgDetail.Images.SetKeyName(7, "check.png")
        Me.imgDetail.Images.SetKeyName(8, "download.png")
        Me.imgDetail.Images.SetKeyName(9, "earth_connection.png")
        Me.imgDetail.Images.SetKeyName(10, "certificate_ok.png")
        Me.imgDetail.Images.SetKeyName(11, "certificate_error.png")
        Me.imgDetail.Images.SetKeyName(12, "certificate_warning.png")
        Me.imgDetail.Images.SetKeyName(13, "certificate_information.png")
        Me.imgDetail.Images.SetKeyName(14, "certificate_refresh.png")
        Me.imgDetail.Images.SetKeyName(15, "devenv_16.png")
        '
        'MainActivationClient
        '
        Me.MainActivationClient.SynchronizingObject = Me
        '
        'cboActivationType
        '
        Me.cboActivationType.BusinessObjectEvaluated = True
        Me.cboActivationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActivationType.FormattingEnabled = True
        Me.cboActivationType.Location = New System.Drawing.Point(8, 476)
        Me.cboActivationType.Name = "cboActivationType"
        Me.cboActivationType.ParentContainer = Me
        Me.cboActivationType.Size = New System.Drawing.Size(277, 21)
        Me.cboActivationType.TabIndex = 6
        '
        'LicenseDetail
        '
        Me.LicenseDetail.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DetailWindowItem1.Description = "Activated:"
        DetailWindowItem1.Name = "Activated"
        DetailWindowItem1.Value = "No"
        DetailWindowItem1.ValueBold = True
        DetailWindowItem1.ValueColor = System.Drawing.Color.Maroon
        DetailWindowItem2.Description = "Serial Number:"
        DetailWindowItem2.Name = "SerialNumber"
        DetailWindowItem2.Value = "..."
        DetailWindowItem3.Description = "License Type:"
        DetailWindowItem3.Name = "LicenseType"
        DetailWindowItem3.Value = "..."
        DetailWindowItem4.Description = "Registered Company:"
        DetailWindowItem4.Name = "RegisteredCompany"
        DetailWindowItem4.Value = "..."
        DetailWindowItem5.Description = "Registered User:"
        DetailWindowItem5.Name = "RegisteredUser"
        DetailWindowItem5.Value = "..."
        DetailWindowItem6.Description = "Registration Date:"
        DetailWindowItem6.Name = "RegistrationDate"
        DetailWindowItem6.Value = "..."
        DetailWindowItem7.Description = "Network Adapter:"
        DetailWindowItem7.Name = "NetworkAdapter"
        DetailWindowItem7.Value = ""
        Me.LicenseDetail.Items.AddRange(New MicroFour.StrataFrame.UI.Windows.Forms.DetailWindowItem() {DetailWindowItem1, DetailWindowItem2, DetailWindowItem3, DetailWindowItem4, DetailWindowItem5, DetailWindowItem6, DetailWindowItem7})
        Me.LicenseDetail.Location = New System.Drawing.Point(8, 66)
        Me.LicenseDetail.Name = "LicenseDetail"
        Me.LicenseDetail.ParentContainer = Me
        Me.LicenseDetail.RowHeight = 18
        Me.LicenseDetail.Size = New System.Drawing.Size(544, 157)
        Me.LicenseDetail.TabIndex = 7
        '
        'cboNetwork
        '
        Me.cboNetwork.BackColor = System.Drawing.Color.White
        Me.cboNetwork.BusinessObjectEvaluated = True
        Me.cboNetwork.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNetwork.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboNetwork.FormattingEnabled = True
        Me.cboNetwork.Location = New System.Drawing.Point(159, 201)
        Me.cboNetwork.Name = "cboNetwork"
        Me.cboNetwork.ParentContainer = Me
        Me.cboNetwork.Size = New System.Drawing.Size(392, 21)
        Me.cboNetwork.TabIndex = 8
        '
        'lnkManual
        '
        Me.lnkManual.IgnoreManageReadOnlyState = True
        Me.lnkManual.Location = New System.Drawing.Point(270, 444)
        Me.lnkManual.Name = "lnkManual"
        Me.lnkManual.ParentContainer = Me
        Me.lnkManual.Size = New System.Drawing.Size(282, 13)
        Me.lnkManual.TabIndex = 9
        Me.lnkManual.TabStop = True
        Me.lnkManual.Text = "Blocked by Firewall? Request Manual Activation."
        Me.lnkManual.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SaveLicenseRequest
        '
        Me.SaveLicenseRequest.DefaultExt = "HTML"
        Me.SaveLicenseRequest.FileName = "License_Request.html"
        Me.SaveLicenseRequest.Filter = "HTML Files|*.HTML;*.HTM"
        Me.SaveLicenseRequest.Title = "Manual License Activation"
        '
        'ActivateMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 507)
        Me.ControlBox = False
        Me.Controls.Add(Me.lnkManual)
        Me.Controls.Add(Me.cboNetwork)
        Me.Controls.Add(Me.LicenseDetail)
        Me.Controls.Add(Me.cboActivationType)
        Me.Controls.Add(Me.lvDetail)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.grdHeader)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ActivateMain"
        Me.ShowIcon = False
        Me.Text = ChrW(160)
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdHeader As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents cmdNext As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents GroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents lvDetail As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents colDetail As System.Windows.Forms.ColumnHeader
    Friend WithEvents MainActivationClient As MicroFour.StrataFrame.Extensibility.ActivationClient
    Friend WithEvents imgDetail As System.Windows.Forms.ImageList
    Friend WithEvents cboActivationType As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents LicenseDetail As MicroFour.StrataFrame.UI.Windows.Forms.ThemedDetailWindow
    Friend WithEvents cboNetwork As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents lnkManual As MicroFour.StrataFrame.UI.Windows.Forms.LinkLabel
    Friend WithEvents SaveLicenseRequest As System.Windows.Forms.SaveFileDialog

End Class
