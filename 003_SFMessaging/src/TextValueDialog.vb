''' <summary>
''' Dialog for adding or editing one text-type message item in a project. The constructor loads the
''' project and its languages. It then either adds a new record preset to the given project, code
''' page and Text type, or loads the given item and enters edit mode, before filling the language
''' combo. OK saves and Cancel undoes, and each closes the dialog only when that call succeeds.
''' </summary>
Public Class TextValueDialog
    Private _ProjectPK As Integer = 0
    Private _CodePage As Integer = 0
    ''' <summary>
    ''' Set on first activation so focus is placed only once, not every time the form is
    ''' reactivated.
    ''' </summary>
    Private _Activated As Boolean = False

    Sub New(ByVal ProjectPK As Integer, _
            ByVal CodePage As Integer, _
            Optional ByVal MessageItemPK As Integer = -1)
        _ProjectPK = ProjectPK
        _CodePage = CodePage
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MessageProjects.FillByPrimaryKey(_ProjectPK)
        MessageLanguages.FillByParentPrimaryKey(_ProjectPK)

        ' Add any initialization after the InitializeComponent() call.
        If MessageItemPK = -1 Then
            ' A MessageItemPK of -1, the default, means no existing item, so the fields are set on
            ' the row that Add creates.
            Me.Add()
            MessageItems.msg_prj_pk = ProjectPK
            MessageItems.msg_language = CodePage
            MessageItems.msg_type = MicroFour.StrataFrame.Messaging.MessageItemType.Text
        Else
            MessageItems.FillByPrimaryKey(MessageItemPK)
            Me.Edit()
        End If
        LoadLanguagesCombo()

    End Sub
    Private Sub LoadLanguagesCombo()
        Dim langlist As New System.Collections.Generic.List(Of Integer)
        ' When the project has no languages, MoveFirst fails and an empty list is passed.
        If MessageLanguages.MoveFirst Then
            Do
                langlist.Add(MessageLanguages.lng_codepage)
            Loop While MessageLanguages.MoveNext
        End If
        MicroFour.StrataFrame.Messaging.MessagingBasics.LoadListWithSpecificLanguages(Me.cboLanguage, langlist.ToArray)
    End Sub

    Private Sub TextValueDialog_Activated(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) Handles MyBase.Activated
        If Not _Activated Then
            If MessageItems.EditingState = MicroFour.StrataFrame.Business.BusinessEditingState.Adding Then
                Me.FocusControlOnAdd.Focus()
            Else
                Me.FocusControlOnEdit.Focus()
            End If
            _Activated = True
        End If
    End Sub

    Private Sub cboTitle_ListPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles cboTitle.ListPopulating
        ' The title list query takes the project key and the Text item type.
        e.Parameters(0).Value = _ProjectPK
        e.Parameters(1).Value = MicroFour.StrataFrame.Messaging.MessageItemType.Text
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles cmdOK.Click
        ' If the save fails, the dialog stays open so the input can be corrected.
        If Me.Save = MicroFour.StrataFrame.Data.SaveUndoResult.Success Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles cmdCancel.Click
        If Me.Undo = MicroFour.StrataFrame.Data.SaveUndoResult.Success Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

End Class
