Public Class MessageItemEditorDialog
    Private _ProjectPK As Integer
    Private _CodePage As Integer = 1033
    Public Sub New(ByVal ProjectPK As Integer, ByVal CodePage As Integer, Optional ByVal MessageItemPK As Integer = -1)

        _ProjectPK = ProjectPK
        _CodePage = CodePage

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        MessageProjects.FillByPrimaryKey(_ProjectPK)

        ' Must be filled before LoadLanguagesCombo, which reads these rows.
        MessageLanguages.FillByParentPrimaryKey(_ProjectPK)

        If MessageItemPK = -1 Then
            'Using business layers, we will typically fill the data on the form. If the PK is -1, this means there is no record to fill from. The only way to proceed in this situation is to add a new record. We do this by calling the .Add() method.
            Add()
            'We can also apply values during the add that would be overwritten by returned data from a fill, that we would like to default and make available to the user. We can assign these values directly to the business layer
            MessageItems.msg_prj_pk = ProjectPK
            MessageItems.msg_language = CodePage
            MessageItems.msg_type = MicroFour.StrataFrame.Messaging.MessageItemType.Message
        Else
            MessageItems.FillByPrimaryKey(MessageItemPK)
            Edit()
        End If

        LoadLanguagesCombo()

    End Sub

    Private _Activated As Boolean = False
    Private Sub MessageItemEditorDialog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus is set only on the first activation, so switching back to the dialog does not move
        ' the caret out of the field being edited.
        If Not _Activated Then
            If MessageItems.EditingState = MicroFour.StrataFrame.Business.BusinessEditingState.Adding Then
                FocusControlOnAdd.Focus()
            Else
                FocusControlOnEdit.Focus()
            End If

            _Activated = True
        End If
    End Sub

    Private Sub cboTitle_ListPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles cboTitle.ListPopulating
        ' Parameter order must match the FillDistinctApplicationTitles signature in the combo's
        ' population settings: project PK first, then item type.
        e.Parameters(0).Value = _ProjectPK
        e.Parameters(1).Value = MicroFour.StrataFrame.Messaging.MessageItemType.Message
    End Sub

    Private Sub cmdGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerate.Click
        txtEventID.Value = MessageItems.GetNextEventID
    End Sub

    Private Sub cmdTestMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestMessage.Click
        Dim MsgItem As New MicroFour.StrataFrame.Messaging.MessageItem
        With MsgItem
            .ButtonCaptions = txtCaptions.Text
            .EventID = txtEventID.Value.ToString
            .MessageFunctionality = CType(cboFunction.SelectedValue, MicroFour.StrataFrame.Messaging.MessageFunction)
            .MessageIcon = CType(cboIcon.SelectedValue, MicroFour.StrataFrame.Messaging.MessagingIcon)
            .MessageSound = CType(cboSound.SelectedValue, MicroFour.StrataFrame.Messaging.MessagingSounds)
            ' Rtf, not Text, so the preview keeps the formatting.
            .Text = txtMessage.Rtf
            .TimeOut = txtTimeout.Value
            .Title = cboTitle.Text
            .MessageHeight = cboHeight.SelectedValue
            .MessageWidth = cboWidth.SelectedValue
        End With

        'Create test values
        CreateTestValues(MsgItem)

        MicroFour.StrataFrame.Messaging.MessageForm.ShowMessage(MsgItem)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Undo()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'Save the record with the business layer
        'First set our last modified date
        If MessageItems.EditingState = MicroFour.StrataFrame.Business.BusinessEditingState.Editing Then
            ' Only existing records get a modified date; new records are left as they are.
            MessageItems.msg_modified = Now
        End If
        ' On a failed save the dialog stays open so the user can correct the entry.
        If Save() = MicroFour.StrataFrame.Data.SaveUndoResult.Success Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub cmdCopyToClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click
        ' Clipboard.SetText rejects an empty string.
        If txtKey.Text.Length > 0 Then
            Clipboard.SetText(txtKey.Text)
        End If
    End Sub

    Private Sub CreateTestValues(ByRef MsgItem As MicroFour.StrataFrame.Messaging.MessageItem)
        ' Adds 51 values, indexes 0 to 50, so placeholders up to that index get filled. Character
        ' gives "TestValue0" to "TestValue50"; Numeric gives 1000 to 1050.
        For I As Integer = 0 To 50
            ' 1 is the Character radio button and 2 is Numeric, matching their MyValue settings.
            If rdoDataType.Value = 1 Then
                MsgItem.ReplacementValues.Add("TestValue" & I.ToString)
            Else
                MsgItem.ReplacementValues.Add(1000 + I)
            End If
        Next
    End Sub

    Private Sub LoadLanguagesCombo()
        Dim Languages As New List(Of Integer)
        ' With no language rows the loop is skipped and an empty array is passed.
        If MessageLanguages.MoveFirst Then
            Do
                Languages.Add(MessageLanguages.lng_codepage)
            Loop While MessageLanguages.MoveNext
        End If
        MicroFour.StrataFrame.Messaging.MessagingBasics.LoadListWithSpecificLanguages(cboLanguage, Languages.ToArray)
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub
End Class
