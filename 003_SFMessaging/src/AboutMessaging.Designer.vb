<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutMessaging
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutMessaging))
        Me.GroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
        Me.lblCopyright = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.lblVersion = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.cmdOK = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblCopyright)
        Me.GroupBox1.Controls.Add(Me.lblVersion)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.IgnoreManageReadOnlyState = True
        Me.GroupBox1.Location = New System.Drawing.Point(10, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.ParentContainer = Me
        Me.GroupBox1.Size = New System.Drawing.Size(400, 64)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Detail"
        '
        'lblCopyright
        '
        Me.lblCopyright.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.IgnoreManageReadOnlyState = True
        Me.lblCopyright.Location = New System.Drawing.Point(85, 40)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.ParentContainer = Me
        Me.lblCopyright.Size = New System.Drawing.Size(309, 13)
        Me.lblCopyright.TabIndex = 3
        Me.lblCopyright.Text = "Copyright:"
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.IgnoreManageReadOnlyState = True
        Me.lblVersion.Location = New System.Drawing.Point(85, 16)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.ParentContainer = Me
        Me.lblVersion.Size = New System.Drawing.Size(309, 13)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "Version:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.Location = New System.Drawing.Point(20, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Copyright:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.Location = New System.Drawing.Point(31, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Version:"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(335, 120)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.ParentContainer = Me
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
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
        Me.GradientFormHeader1.Size = New System.Drawing.Size(422, 40)
        Me.GradientFormHeader1.TabIndex = 0
        Me.GradientFormHeader1.Title = "About StrataFrame Messaging"
        Me.GradientFormHeader1.TitleYOffset = 7
        Me.GradientFormHeader1.UseAlternateThemeColors = True
        '
        'AboutMessaging
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 154)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutMessaging"
        Me.Text = ChrW(160)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents GroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.GroupBox
    Friend WithEvents lblCopyright As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents lblVersion As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cmdOK As MicroFour.StrataFrame.UI.Windows.Forms.Button
End Class
