Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.Tools
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.UI.Windows.Forms
Public Class TranslationProjectEditor

    Private _Loaded As Boolean = False
    Private _MessageTitleAndText As Dictionary(Of Integer, MessageTitleAndText) = New Dictionary(Of Integer, MessageTitleAndText)
    Private _MessageCount As Integer = 0
    Private _TextValueCount As Integer = 0

    Public Sub New(ByVal ProjectPrimaryKey As Integer)
        InitializeComponent()

        ' A key of 0 starts a new project; any other key loads that project and its items for
        ' editing.
        If ProjectPrimaryKey = 0 Then
            ' Add new project.
            MessageTranslationProjects.Add()
        Else
            ' Edit existing project.
            MessageTranslationProjects.FillByPrimaryKey(ProjectPrimaryKey)
            MessageTranslationProjects.Edit()
            MessageTranslationItems.FillByParentPrimaryKey(MessageTranslationProjects.mtp_pk)
        End If
    End Sub

    Private Sub lstItems_AfterRequery() Handles lstItems.AfterRequery
        ' Report the totals in the status bar.
        lblMessages.Text = _MessageCount.ToString("n0")
        lblTextValues.Text = _TextValueCount.ToString("n0")
        lblTotalItems.Text = lstItems.Items.Count.ToString("n0")
    End Sub

    Private Sub lstItems_ListPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles lstItems.ListPopulating
        ' We need to load the message info full for all the referenced messages.
        ' I don't want to do this on a row by row basis as that would be pretty slow.
        ' Better to get the data needed all in one call.
        Dim MyMessages As List(Of Integer) = New List(Of Integer)

        ' Reset the totals.
        _MessageCount = 0
        ' RowPopulating counts each row again and AfterRequery shows the totals, so the counts are
        ' only right after a full requery.
        _TextValueCount = 0

        ' These two values fill the CopyDataFrom(BusinessLayerBase, BusinessCloneDataType) call
        ' set in the designer, in that order.
        e.Parameters(0).Value = MessageTranslationItems
        e.Parameters(1).Value = BusinessCloneDataType.ReferenceLoad

        ' 2013-10-02: Remove DB dependency.
        If MessageTranslationItems.MoveFirst Then
            Do
                ' The same message may appear in several items; only distinct keys are sent.
                If MyMessages.Contains(MessageTranslationItems.mti_msg_pk) = False Then
                    MyMessages.Add(MessageTranslationItems.mti_msg_pk)
                End If
            Loop While MessageTranslationItems.MoveNext
        End If

        ' One call fetches every distinct referenced message. RowPopulating indexes this
        ' dictionary by mti_msg_pk with no fallback, so each listed row's key must be returned
        ' here.
        _MessageTitleAndText = MessageItems.GetAllMessagesAndTitles(MyMessages.ToArray)

    End Sub

    Private Sub lstItems_RowPopulating(ByVal e As MicroFour.StrataFrame.UI.Windows.Forms.RowPopulatingEventArgs) Handles lstItems.RowPopulating
        ' Which message is this text for?
        Dim MessageTranslationItemsRow As MessageTranslationItemsBO = e.BusinessObject

        ' Group the items.
        e.UseGroup = True
        ' For example, an item type of Message gives the group header "Messages".
        e.GroupHeaderText = MicroFour.StrataFrame.Tools.Common.SplitAtCaps(_MessageTitleAndText.Item(MessageTranslationItemsRow.mti_msg_pk).ItemType.ToString) & "s"

        e.Values.ItemByColumnIndex(1).DisplayValue = _MessageTitleAndText.Item(MessageTranslationItemsRow.mti_msg_pk).MessageKey
        e.Values.ItemByColumnIndex(2).DisplayValue = _MessageTitleAndText(MessageTranslationItemsRow.mti_msg_pk).Text
        ' Item types other than Message and Text get no icon and count only toward the total, so
        ' the total can exceed messages plus text values.
        Select Case _MessageTitleAndText(MessageTranslationItemsRow.mti_msg_pk).ItemType
            Case MicroFour.StrataFrame.Messaging.MessageItemType.Message
                _MessageCount += 1
                e.ImageIndex = 0
            Case MicroFour.StrataFrame.Messaging.MessageItemType.Text
                _TextValueCount += 1
                e.ImageIndex = 1
        End Select
    End Sub

    Private Sub ThemedContainer1_BodyHidden() Handles ThemedContainer1.BodyHidden
        With ThemedContainer2
            ' This amount must match the one taken back in BodyRestored, or the list panel drifts
            ' in size each time.
            .Height += 115
        End With
    End Sub

    Private Sub ThemedContainer1_BodyRestored() Handles ThemedContainer1.BodyRestored
        With ThemedContainer2
            .Height -= 115
        End With
    End Sub

    Private Sub cboProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProjects.SelectedIndexChanged
        ' If the form is loading, do nothing. Otherwise refresh the language combos.
        If _Loaded = True Then
            PopulateLanguageCombos()
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The dialog closes with OK only after a successful save; otherwise it stays open.
        If Me.Save() = SaveUndoResult.Success Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdMessages_Click(sender As System.Object, e As System.EventArgs) Handles cmdMessages.Click
        Me.ShowItemPicker(MicroFour.StrataFrame.Messaging.MessageItemType.Message)
    End Sub

    Private Sub cmdTextValues_Click(sender As System.Object, e As System.EventArgs) Handles cmdTextValues.Click
        Me.ShowItemPicker(MicroFour.StrataFrame.Messaging.MessageItemType.Text)
    End Sub

    Private Sub TranslationProjectEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Populate the language combos.
        PopulateLanguageCombos()

        ' Now refresh the listview.
        lstItems.Requery()

        ' If we are editing, hide the body of the top panel.
        If MessageTranslationProjects.EditingState = BusinessEditingState.Editing Then
            ThemedContainer1.HideBody()
        End If

        ' Set the translations.
        MessageTranslationItems.ParentBusinessObject = MessageTranslationProjects

        ' The form has loaded.
        _Loaded = True
    End Sub

    Private Sub PopulateLanguageCombos()
        ' This method populates the language combos from the list populated against the project. 
        Dim MyLanguages As List(Of Integer) = New List(Of Integer)

        ' These two combos should only contain the languages which have been assigned to the 
        ' selected project. (Otherwise what's the point?)
        MessageLanguages.FillByParentPrimaryKey(CInt(cboProjects.SelectedValue))
        ' With no languages on the project, a single fallback code page keeps both combos from
        ' being empty.
        If MessageLanguages.MoveFirst = True Then
            Do
                MyLanguages.Add(MessageLanguages.lng_codepage)
            Loop While MessageLanguages.MoveNext = True
        Else
            ' Add base language if it is missing (which it shouldn't.)
            MyLanguages.Add(1033)
        End If

        ' 2013-10-01: Removed DB Dependency.
        Dim MyBindings() As System.Windows.Forms.Binding
        ' Bindings are detached while the data source changes so the new list cannot push its own
        ' selection into the bound code page field. Restoring them reloads the stored value.
        MyBindings = SaveBindings(cboFrom)
        cboFrom.DisplayMember = "lng_display"
        cboFrom.DataSource = MessagingBasics.GetSpecificLanguages(MyLanguages.ToArray)
        cboFrom.ValueMember = "lng_codepage"
        RestoreBindings(cboFrom, MyBindings)

        MyBindings = SaveBindings(cboTo)
        cboTo.DisplayMember = "lng_display"
        cboTo.DataSource = MessagingBasics.GetSpecificLanguages(MyLanguages.ToArray)
        cboTo.ValueMember = "lng_codepage"
        RestoreBindings(cboTo, MyBindings)
    End Sub

    Private Sub RestoreBindings(ByVal BoundControl As System.Windows.Forms.Control, ByVal Bindings() As System.Windows.Forms.Binding)
        For Each MyBinding As System.Windows.Forms.Binding In Bindings
            BoundControl.DataBindings.Add(MyBinding)
            ' ReadValue pulls the business object's code page into the combo now that the new list
            ' is in place.
            MyBinding.ReadValue()
        Next
    End Sub

    Private Function SaveBindings(ByVal BoundControl As System.Windows.Forms.Control) As System.Windows.Forms.Binding()
        Dim BindingList As List(Of System.Windows.Forms.Binding) = New List(Of System.Windows.Forms.Binding)

        ' Add each binding to the list.
        For Each MyBinding As System.Windows.Forms.Binding In BoundControl.DataBindings
            BindingList.Add(MyBinding)
        Next

        ' Clear the bindings.
        BoundControl.DataBindings.Clear()

        ' Return the array of bindings.
        Return BindingList.ToArray
    End Function

    Private Sub ShowItemPicker(ByVal MessageType As MicroFour.StrataFrame.Messaging.MessageItemType)
        ' Pass the parameters as an array of objects rather than a delimited string.
        ' Show the add items form.
        If ItemPicker.ShowDialog(New Object() {cboProjects.SelectedValue, MessageType, cboFrom.SelectedValue, MessageTranslationProjects.mtp_pk}) = System.Windows.Forms.DialogResult.OK Then
            lstItems.Requery()
        End If
    End Sub

End Class
