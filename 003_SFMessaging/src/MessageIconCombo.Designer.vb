<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageIconCombo
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.ComboBox

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MyBase.ItemHeight = 16
        MyBase.DropDownWidth = 250
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'MessageIconCombo
        '
        Me.BusinessObjectEvaluated = True
        Me.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ItemHeight = 16
        Me.MaxDropDownItems = 15
        Me.PopulationEnumName = "MicroFour.StrataFrame.Messaging.MessagingIcon"
        Me.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.Enumeration
        Me.Size = New System.Drawing.Size(121, 22)
        Me.ResumeLayout(False)

    End Sub
End Class
