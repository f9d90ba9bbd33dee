' Modal dialog that lets the user pick a project from cboProject, preselecting the caller's
' project key and returning the chosen key. The constructor keeps the key, Load selects it in the
' list, and each selection change re-evaluates whether OK is enabled. ShowProjectDialog builds,
' shows and disposes the dialog, and writes SelectedProjectPk back into its ByRef argument only
' when the user confirms.
Public Partial Class ProjectSelectionDialog
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    Private _CurrentProjectPk As Integer = 0

#Region "Constructor"
    Public Sub New(ByVal currentProjectPk As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _CurrentProjectPk = currentProjectPk
        SetObjectStates()
    End Sub
#End Region

#Region "Button Click Events"
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

#Region "Control Event Handlers"
    Private Sub ProjectSelectionDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The list is filled by now, so the caller's project can be selected.
        cboProject.SelectedValue = _CurrentProjectPk
    End Sub

    Private Sub cboProject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.SelectedIndexChanged
        SetObjectStates()
    End Sub
#End Region

#Region "Private Methods"
    Private Sub SetObjectStates()
        ' Index 0 and -1 (no selection) both disable OK, so the first list entry never counts as a
        ' choice; for example, SelectedIndex 2 enables it.
        cmdOK.Enabled = cboProject.SelectedIndex > 0
    End Sub
#End Region

#Region "Public Methods"
    Public Shared Function ShowProjectDialog(ByRef projectPk As Integer) As DialogResult
        Dim dlg As New ProjectSelectionDialog(projectPk)
        Dim dr As DialogResult = dlg.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            ' On Cancel or closing the form, projectPk keeps the value passed in.
            projectPk = dlg.SelectedProjectPk
        End If
        dlg.Close()
        dlg.Dispose()
        Return dr
    End Function
#End Region

#Region "Public Properties"
    Public ReadOnly Property SelectedProjectPk As Integer
        Get
            Return CInt(cboProject.SelectedValue)
        End Get
    End Property
#End Region

End Class
