' Lets the user maintain translation projects. The projects business object is filled when the
' form opens, and the list view builds its rows from it through ListPopulating and RowPopulating.
' Selection changes decide which toolbar commands are enabled. Add and edit open a
' TranslationProjectEditor dialog and, on OK, refill the business object and requery the list.
' Edit, export and delete take the first selected row's Tag as the project primary key.
Imports System
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.UI

Public Class TranslationProjectMaintenance
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

#Region "  Code Region: Windows Form Designer Generated Code  "

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Loads every project before the toolbar state is set, so the list has rows to requery
        ' from.
        MessageTranslationProjects.FillAll()

        'Add any initialization after the InitializeComponent() call
        Me.SetToolbarAndMenus()

    End Sub
#End Region

#Region "  Code Region: Event Handlers "


    Private Sub lstProjects_AfterRequery() Handles lstProjects.AfterRequery

        Me.SetToolbarAndMenus()


    End Sub


    Private Sub lstProjects_ListPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles lstProjects.ListPopulating

        ' The list copies its rows from the already-filled MessageTranslationProjects object,
        ' passing BusinessCloneDataType.All, rather than running its own query.
        e.Parameters(0).Value = Me.MessageTranslationProjects
        e.Parameters(1).Value = MicroFour.StrataFrame.Business.BusinessCloneDataType.All

    End Sub


    ''' <summary>
    ''' Rows are grouped under a header for their target language.
    ''' </summary>
    Private Sub lstProjects_RowPopulating(ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.RowPopulatingEventArgs) Handles lstProjects.RowPopulating

        'make this group information.
        e.UseGroup = True

        Dim currentProject As MessageTranslationProjectsBO
        currentProject = CType(e.BusinessObject, MessageTranslationProjectsBO)

        'set the image index for the row
        e.ImageIndex = 0

        'populate the language fields
        e.Values.ItemByColumnIndex(2).DisplayValue = MicroFour.StrataFrame.Messaging.MessagingBasics.GetLanguageDisplayName(currentProject.mtp_fromcodepage)
        e.Values.ItemByColumnIndex(3).DisplayValue = MicroFour.StrataFrame.Messaging.MessagingBasics.GetLanguageDisplayName(currentProject.mtp_tocodepage)

        'set the group display value.
        e.GroupHeaderText = "Translate To: " & MicroFour.StrataFrame.Messaging.MessagingBasics.GetLanguageDisplayName(currentProject.mtp_tocodepage)


    End Sub


    Private Sub lstProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProjects.SelectedIndexChanged

        Me.SetToolbarAndMenus()

    End Sub

    Private Sub SetToolbarAndMenus()

        ' Edit, delete and export all read SelectedItems(0).Tag, so they stay disabled until a row
        ' is selected; add needs no selection.
        Dim boolState As Boolean = lstProjects.SelectedItems.Count > 0

        Me.cmdAdd.Enabled = True
        Me.cmdEdit.Enabled = boolState
        Me.cmdDelete.Enabled = boolState
        Me.cmdExport.Enabled = boolState

    End Sub


#End Region

#Region "  Code Region: Business Logic  "

    Private Sub AddNewItem()

        ' A key of 0 is passed to the editor when a new project is added.
        Dim frmEditor As New TranslationProjectEditor(0)
        If frmEditor.ShowDialog = Windows.Forms.DialogResult.OK Then

            MessageTranslationProjects.FillAll()
            lstProjects.Requery()

        End If

        lstProjects.Requery()

    End Sub


    Private Sub EditSelectedItem()

        ' Seeking positions the business object on the selected project, so mtp_pk on the next
        ' line holds that row's key.
        MessageTranslationProjects.SeekToPrimaryKey(CInt(lstProjects.SelectedItems(0).Tag))

        Dim frmEditor As New TranslationProjectEditor(MessageTranslationProjects.mtp_pk)
        If frmEditor.ShowDialog = Windows.Forms.DialogResult.OK Then

            MessageTranslationProjects.FillAll()
            lstProjects.Requery()

        End If

    End Sub

#End Region

#Region "  Code Region: Command Handlers "

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Me.AddNewItem()

    End Sub


    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        Me.EditSelectedItem()

    End Sub


    Private Sub MessageTranslationProjects_Navigated(ByVal e As MicroFour.StrataFrame.Business.NavigatedEventArgs) Handles MessageTranslationProjects.Navigated

        ' With no projects loaded there is no current mtp_pk, so the translation items are
        ' reloaded only when at least one project exists.
        If Me.MessageTranslationProjects.Count > 0 Then
            Me.MessageTranslationItems.FillByParentPrimaryKey(Me.MessageTranslationProjects.mtp_pk)
        End If

    End Sub


#End Region

    Private Sub cmdExport_Click(sender As System.Object, e As System.EventArgs) Handles cmdExport.Click

        ' The selected row's Tag holds the project primary key, which the export dialog receives
        ' as an Integer.
        Dim newPackage As New TranslationExportPackage(CInt(lstProjects.SelectedItems(0).Tag))
        newPackage.ShowDialog()
        newPackage.Close()
        newPackage.Dispose()

    End Sub

    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click

        ' The row is deleted only when the seek finds the selected key, and the list is then
        ' requeried to drop it from view.
        If Me.MessageTranslationProjects.SeekToPrimaryKey(CInt(lstProjects.SelectedItems(0).Tag)) = True Then

            Me.MessageTranslationProjects.DeleteCurrentRow(False)
            lstProjects.Requery()

        End If

    End Sub
End Class
