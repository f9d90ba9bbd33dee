' Creates or edits one message project and its languages in a dialog, saving or discarding through
' the form's Save and Undo. The caller passes a primary key to edit, or omits it to create, and
' reads ReturnValue after an OK result.
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Data

Public Class ProjectNewDialog
    Private _IsRepository As Boolean = False
    Public ReadOnly Property ReturnValue() As Integer
        Get
            Return Me.MessageProjects.prj_pk
        End Get
    End Property

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Save()
    End Sub

    Private Sub ProjectNewDialog_AfterSave(ByVal e As MicroFour.StrataFrame.Data.AfterSaveUndoByFormEventArgs) Handles Me.AfterSave
        ' Only a successful save sets OK; otherwise the modal dialog stays open for correction.
        If e.SaveUndoResult = SaveUndoResult.Success Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Undo runs first so the pending new or edited records are discarded before closing.
        Me.Undo()
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Public Sub New(ByVal IsRepository As Boolean, Optional ByVal PrimaryKey As Integer = -1)
        _IsRepository = IsRepository
        InitializeComponent()
        ' Set after InitializeComponent, because the settings control exists only from then on.
        ProjectSettingsControl1.IsRepository = _IsRepository
        ' The default -1 means create: a new project plus one language flagged as the base
        ' language.
        If PrimaryKey = -1 Then
            Me.MessageProjects.Add()
            Me.MessageLanguages.Add()
            Me.MessageLanguages.lng_baselanguage = True
        Else
            Me.MessageProjects.FillByPrimaryKey(PrimaryKey)
            Me.MessageLanguages.FillByParentPrimaryKey(PrimaryKey)
            Me.Edit()
        End If
    End Sub

End Class
