Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data

Public Class MessageMain

#Region "  Class-level Declarations  "

    Private WithEvents _MDIClient As New MdiClient

#End Region

#Region "  Sub New  "

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' setup all the customizations that need to be done.
        Call SetupMDIClient()
        Call SetFormDimensions()

    End Sub

#End Region

#Region "  Private Methods  "

    Private Sub AddFormHandlers(ByRef NewForm As System.Windows.Forms.Form)
        AddHandler NewForm.FormClosing, AddressOf HandleFormClosing
    End Sub

    Private Sub AddFormToLinkMenu(ByVal projectPk As Integer)
        Dim profile As New MessageProjectsBO
        Dim linkMenuItem As New ThemedLinkMenuItem
        Call profile.FillByPrimaryKey(projectPk)
        linkMenuItem.Title = profile.prj_title
        ' The key is the primary key as text. RemoveProjectLinkItem looks items up by it, and the
        ' ItemClicked handler parses it back to an Integer.
        linkMenuItem.Key = projectPk.ToString
        linkMenuItem.ItemImage = My.Resources.Message_16
        Me.tlmOpenProfiles.ItemCollection.Add(linkMenuItem)
        Me.tlmOpenProfiles.Invalidate()
    End Sub

    ''' <summary>
    ''' This is attached only to non-repository editors, and each of those has a link item keyed by
    ''' its ProjectPk.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Call RemoveProjectLinkItem(CType(sender, MessageEditor).ProjectPk)
    End Sub

    Private Sub OpenDialog(ByVal ProjectPk As Integer)

        Dim clsProjects As New MessageProjectsBO

        ' First check to see if an open dialog exists for this profile.  If one does then
        ' activate it, otherwise create and show a new form.
        Dim TargetForm As Form
        For Each TargetForm In Me.MdiChildren

            ' GetType Is matches MessageEditor exactly, so other MDI children such as the About
            ' window are skipped.
            If TargetForm.GetType Is GetType(MessageEditor) Then

                With CType(TargetForm, MessageEditor)

                    ' There is at most one editor per project. An existing one is restored and
                    ' brought forward instead of opening a second, which also keeps the link item
                    ' keys unique.
                    If .ProjectPk = ProjectPk Then

                        ' see if the form is minimized..if so set it to normal state first.
                        If .WindowState = FormWindowState.Minimized Then
                            .WindowState = FormWindowState.Normal
                        End If

                        .Activate()

                        clsProjects.Dispose()
                        Exit Sub

                    End If

                End With

            End If

        Next

        ' a form doesn't exist so create a new one.
        Dim editor As New MessageEditor(ProjectPk)
        ' MdiParent has to be set before Show so the editor opens inside the main window.
        editor.MdiParent = Me

        ' see if this is a new window to add.  If so then add, otherwise just wait until after display.
        If clsProjects.GetCommonRepositoryPrimaryKey <> ProjectPk Then

            ' add the handlers to the new form and add it to the toolbox.
            Call AddFormHandlers(editor)
            ' The common repository gets neither a closing handler nor an open windows link, so
            ' only project editors appear in that list and remove themselves when they close.
            Call AddFormToLinkMenu(ProjectPk)

        End If
        clsProjects.Dispose()

        editor.Show()
        ' This runs after Show, once the editor is displayed inside the MDI client.
        editor.UpdateSizeAndPosition()


    End Sub

    Private Sub RemoveProjectLinkItem(ByVal ProjectPK As Integer)

        ' find the item to be removed.
        Me.tlmOpenProfiles.ItemCollection.Remove(Me.tlmOpenProfiles.ItemCollection.Item(ProjectPK.ToString))
        Me.tlmOpenProfiles.Invalidate()

    End Sub

    Private Sub SetFormDimensions()

        Const _RegistryKeyLocation As String = "SOFTWARE\MicroFour\Messaging"

        ' see whether a form state has been saved already
        Dim formStateMissing As Boolean = True
        ' The window is maximized only when no SF_FormState value exists under this key. The path
        ' matches the form's RegistryRepositoryKey.
        Dim formKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(_RegistryKeyLocation, False)
        If formKey IsNot Nothing Then

            ' run through the values stored and try to find the form state.
            Dim valueNames() As String = formKey.GetValueNames()
            formKey.Close()

            For Each vname As String In valueNames

                If vname.Equals("SF_FormState", StringComparison.OrdinalIgnoreCase) Then formStateMissing = False

            Next

        End If

        If formStateMissing Then
            Me.WindowState = FormWindowState.Maximized
        End If

    End Sub

    Private Sub SetupMDIClient()

        ' setup the properties of the MDI Client.
        _MDIClient.BackColor = Color.White

        ' add to the controls list
        Me.Controls.Add(_MDIClient)

    End Sub

    ''' <summary>
    ''' FormType must derive from Form and have a parameterless constructor. ShowDialog doesn't
    ''' dispose the form when it closes, so it is disposed here.
    ''' </summary>
    Private Sub ShowForm(ByVal FormType As System.Type)

        ' create an instance of the form using the type passed in.
        Dim TargetForm As Form = CType(Activator.CreateInstance(FormType), Form)

        ' show the form as a modal dialog
        TargetForm.ShowDialog()
        TargetForm.Close()
        TargetForm.Dispose()

    End Sub

    Private Sub CreateNewProject()

        Dim dialog As New ProjectNewDialog(False, -1)

        ' Only OK opens a project. On any other result ReturnValue is not used, and the dialog is
        ' disposed either way.
        If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call OpenDialog(dialog.ReturnValue)
        End If

        dialog.Close()
        dialog.Dispose()

    End Sub

    Private Sub ShowProjectSelectionDialog()

        ' show the project open dialog and allow them to choose from there.
        Dim dialog As New ProjectOpenDialog

        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call OpenDialog(dialog.ReturnValue)
        End If

        dialog.Close()
        dialog.Dispose()

    End Sub

    Private Sub ShowCommonRepository()

        Dim projectsBO As New MessageProjectsBO
        Call Me.OpenDialog(projectsBO.GetCommonRepositoryPrimaryKey)
        projectsBO.Dispose()

    End Sub

#End Region

#Region "  Event Handlers  "

    Private Sub msi_File_CommonRepository_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call ShowCommonRepository()
    End Sub

    Private Sub tsi_CommonRepository_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call Me.ShowCommonRepository()
    End Sub

    Private Sub msi_File_New_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Me.CreateNewProject()
    End Sub

    Private Sub tsi_New_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call Me.CreateNewProject()
    End Sub

    Private Sub tsi_Open_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call Me.ShowProjectSelectionDialog()
    End Sub

    Private Sub msi_File_Open_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Me.ShowProjectSelectionDialog()
    End Sub

    Private Sub msi_File_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tlmOpenProfiles_ItemClicked(ByVal sender As Object, ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuClickEventArgs) Handles tlmOpenProfiles.ItemClicked
        ' This only parses because every key in this menu was written from an Integer primary key.
        OpenDialog(Integer.Parse(e.Item.Key))
    End Sub

    Private Sub tlmActions_ItemClicked(ByVal sender As Object, ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.ThemedLinkMenuClickEventArgs) Handles tlmActions.ItemClicked

        ' These keys match the item keys set in the designer. The separator items and any other
        ' key do nothing.
        If e.Item.Key.Equals("NewProject", StringComparison.OrdinalIgnoreCase) Then
            CreateNewProject()
        ElseIf e.Item.Key.Equals("OpenProject", StringComparison.OrdinalIgnoreCase) Then
            ShowProjectSelectionDialog()
        ElseIf e.Item.Key.Equals("Translations", StringComparison.OrdinalIgnoreCase) Then

            ' show the dropdown menu.
            Me.cmsTranslations.Show(e.Item.Parent.PointToScreen(New Point(e.Item.Bounds.Right + 2, e.Item.Bounds.Top)))

        ElseIf e.Item.Key.Equals("Setup", StringComparison.OrdinalIgnoreCase) Then
            ' The popup opens 2 pixels right of the clicked item and aligned with its top.
            Me.cmsSetup.Show(e.Item.Parent.PointToScreen(New Point(e.Item.Bounds.Right + 2, e.Item.Bounds.Top)))

        ElseIf e.Item.Key.Equals("Repository", StringComparison.OrdinalIgnoreCase) Then

            ShowCommonRepository()

        End If

    End Sub

    Private Sub mi_Setup_DatabaseConnection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mi_Setup_DatabaseConnection.Click

        ' try to set the connection
        If ConnectionManager.ShowAvailableConnectionStrings Then

            ' they selected something so close all open windows and reopen our connections.
            For Each frm As Form In Me.MdiChildren
                ' Closing a project editor raises FormClosing, which removes its link item.
                frm.Close()
                frm.Dispose()
            Next

            ' The connections are reset only after every child window has been closed.
            Call ConnectionManager.SetConnections()

        End If

    End Sub

    Private Sub mi_Setup_About_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mi_Setup_About.Click
        Dim aboutForm As New AboutMessaging
        aboutForm.MdiParent = Me
        aboutForm.Show()
    End Sub

    Private Sub cmi_Translate_Projects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmi_Translate_Projects.Click
        ShowForm(GetType(TranslationProjectMaintenance))
    End Sub

    Private Sub cmi_Translate_Import_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmi_Translate_Import.Click

        Dim importForm As New TranslationImportPackage
        importForm.ShowDialog()
        importForm.Close()
        importForm.Dispose()

    End Sub

    Private Sub cmi_Translate_Translate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmi_Translate_Translate.Click
        Dim editorForm As New ClientTranslationEditor
        editorForm.ShowDialog()
        editorForm.Close()
        editorForm.Dispose()
    End Sub

    Private Sub mi_translate_translate_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub mi_translate_import_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim importForm As New TranslationImportPackage
        importForm.ShowDialog()
        importForm.Close()
        importForm.Dispose()
    End Sub

    Private Sub mi_translate_project_Click(ByVal sender As Object, ByVal e As EventArgs)
        ShowForm(GetType(TranslationProjectMaintenance))
    End Sub

#End Region

End Class
