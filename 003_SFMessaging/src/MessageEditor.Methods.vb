' Builds and drives the message editor's tree of project settings, messages and text values, and
' the actions started from it: copying missing keys into another language, moving items to another
' project, deleting, searching and previewing test messages. LoadTreeView rebuilds the whole tree
' from the MessageLanguages and MessageItems business objects. Each node's Tag holds a NodeDetail
' whose primary key and item type let ProcessSelectedNode and the delete, copy and move actions
' seek back into those objects. Copying and deleting change data, reload the tree, reselect a node
' by its NodeDetail through SelectTreeItem and then call SetObjectStates; moving reloads without
' reselecting. MessageItems and MessageLanguages act as shared cursors, so many methods here move
' their current row as a side effect, and the tree builders temporarily filter and sort their
' default views.
Imports MicroFour.StrataFrame.Messaging

Partial Class MessageEditor
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    ''' <summary>
    ''' Clones every row that FillWithMissingKeys returns into the form's MessageItems with the
    ''' language set to destLanguage, then saves once for the whole batch. The wait window stays
    ''' visible from the search through the final alert.
    ''' </summary>
    Private Sub CopyMissingItemsToNewLanguage(sourceLanguage As Integer, destLanguage As Integer)
        Dim msgItems As New MessageItemsBO
        Dim msgItem As MessageItemsBO
        Dim currPos As Integer
        Dim maxItem As Integer
        Dim selDetails As NodeDetail

        MyWaitWindow.ShowWaitWindow("Copying Missing Keys...", "Searching for missing keys, please wait...", MessagingCardinalPosition.Center)
        ' msgItems is a separate business object, so filling it leaves the rows and current
        ' position of the form's MessageItems untouched until the copy loop adds to them.
        msgItems.FillWithMissingKeys(_ProjectPk, sourceLanguage, destLanguage)

        currPos = 0
        ' The count is taken before the loop so the progress text can show a fixed total, and it
        ' later decides whether anything needs saving.
        maxItem = msgItems.Count
        For Each msgItem In msgItems.GetEnumerable()
            currPos += 1
            ' The "n0" format adds group separators and no decimals, so item 1250 of 3400 shows as
            ' "Copying item 1,250 of 3,400" under a culture that uses commas.
            MyWaitWindow.Message = "Copying item " & currPos.ToString("n0") & " of " & maxItem.ToString("n0")

            ' Each NewRow appends a row to MessageItems and makes it current, so the assignments
            ' that follow fill that new row. Every field is copied from the source row except
            ' msg_language, which becomes destLanguage.
            MessageItems.NewRow()
            MessageItems.msg_Category = msgItem.msg_Category
            MessageItems.msg_custombuttons = msgItem.msg_custombuttons
            MessageItems.msg_event = msgItem.msg_event
            MessageItems.msg_function = msgItem.msg_function
            MessageItems.msg_height = msgItem.msg_height
            MessageItems.msg_icon = msgItem.msg_icon
            MessageItems.msg_key = msgItem.msg_key
            MessageItems.msg_language = destLanguage
            MessageItems.msg_prj_pk = msgItem.msg_prj_pk
            MessageItems.msg_sound = msgItem.msg_sound
            MessageItems.msg_text = msgItem.msg_text
            MessageItems.msg_timeout = msgItem.msg_timeout
            MessageItems.msg_title = msgItem.msg_title
            MessageItems.msg_type = msgItem.msg_type
            MessageItems.msg_width = msgItem.msg_width
        Next

        ' When no keys are missing, no rows were added, so the save and the tree reload are
        ' skipped and only the informational alert is shown.
        If maxItem<>0 Then
            MyWaitWindow.Message = "Saving changes, please wait..."
            ' The flag is raised only for the duration of Save, and the Finally block lowers it
            ' again even if Save throws.
            _IgnoreBrokenRules = True
            Try
                MessageItems.Save()
            Finally
                _IgnoreBrokenRules = False
            End Try

            ' The selected node's NodeDetail is captured before LoadTreeView clears the nodes, so
            ' the same item can be reselected afterwards. This step needs a node to be selected.
            selDetails = DirectCast(tvMessages.SelectedNode.Tag, NodeDetail)
            LoadTreeView()
            SelectTreeItem(tvMessages.Nodes, selDetails)
            SetObjectStates()
            InfoBox.AlertBox(maxItem.ToString("n0") & " items Copied to " & MessagingBasics.GetLanguageDisplayName(destLanguage),
                             "The items have been copied to the specified language.", Me, Nothing, MessagingCardinalPosition.BottomCenter, MessagingIcon.Success)
        Else
            InfoBox.AlertBox("No Missing Keys for " & MessagingBasics.GetLanguageDisplayName(destLanguage),
                             "There were not any missing keys for the specified language.", Me, Nothing, MessagingCardinalPosition.BottomCenter, MessagingIcon.SuccessLow)
        End If
        MyWaitWindow.HideWaitWindow
    End Sub

    ''' <summary>
    ''' Convenience overload for node types that show no flag icon; it passes 0 as the locale id.
    ''' </summary>
    Private Function CreateNode(title As String, primarykey As Integer, itemType As NodeDetailType) As TreeNode
        Return CreateNode(title, primarykey, itemType, 0)
    End Function

    Private Function CreateNode(title As String, primarykey As Integer, itemType As NodeDetailType, localeId As Integer) As TreeNode
        Dim retValue As TreeNode

        ' Only category nodes store their title in the NodeDetail, because categories have no
        ' primary key of their own (callers pass 0) and are known by their name.
        retValue = new TreeNode(title)
        If itemType = NodeDetailType.Category Then
            retValue.Tag = new NodeDetail(primarykey, itemType, title)
        Else
            retValue.Tag = new NodeDetail(primarykey, itemType)
        End If

        Select Case itemType
            Case NodeDetailType.MessageFolder
                retValue.ImageKey = "MessageFolder"

            Case NodeDetailType.MessageItem
                retValue.ImageKey = "Rtf"

            Case NodeDetailType.LanguageFolder
                ' Flag icons are added to the image list lazily, one per locale, under the locale
                ' id as the key. Locale 1033 gets key "1033", and its default-language variant
                ' below gets "1033D", so the two flags never collide.
                If imgList.Images.ContainsKey(localeId.ToString) = False Then
                    imgList.Images.Add(localeId.ToString, GetFlagIconByLocaleId(localeId, False))
                End If
                retValue.ImageKey = localeId.ToString

            Case NodeDetailType.LanguageDefaultFolder
                If imgList.Images.ContainsKey(localeId.ToString & "D") = False Then
                    imgList.Images.Add(localeId.ToString & "D", GetFlagIconByLocaleId(localeId, True))
                End If
                retValue.ImageKey = localeId.ToString & "D"

            Case NodeDetailType.TextFolder
                retValue.ImageKey = "TextFolder"

            Case NodeDetailType.TextItem
                retValue.ImageKey = "Text"

            Case NodeDetailType.Category
                retValue.ImageKey = "Category"

            Case NodeDetailType.ProjectSettings
                retValue.ImageKey = "Settings"

            Case Else
                retValue.ImageKey = "Text"
        End Select

        ' Setting the selected image to the same key keeps the icon from changing when the node is
        ' selected.
        retValue.SelectedImageKey = retValue.ImageKey
        Return retValue
    End Function

    ''' <summary>
    ''' Builds a MessageItem from the current editor controls and shows it right away as a preview.
    ''' charData selects text or numeric replacement values.
    ''' </summary>
    Private Sub CreateTestMessage(charData As Boolean)
        Dim msgItem As New MessageItem
        With msgItem
            .ButtonCaptions = txtCaptions.Text
            .EventID = txtEventID.Value.ToString
            .MessageFunctionality = cboFunction.SelectedValue
            .MessageIcon = cboIcon.SelectedValue
            .MessageSound = cboSound.SelectedValue
            .Text = txtMessage.Rtf
            .TimeOut = txtTimeout.Value
            .Title = cboTitle.Text
            .MessageHeight = cboHeight.SelectedValue
            .MessageWidth = cboWidth.SelectedValue
        End With

        CreateTestValues(msgItem, charData)
        MessageForm.ShowMessage(msgItem)
    End Sub

    Private Sub CreateTestValues(ByRef MsgItem As MessageItem, charData As Boolean)
        Dim index As Integer

        ' The range 0 To 50 is inclusive, which gives 51 values: "TestValue0" through
        ' "TestValue50", or the numbers 1000 through 1050.
        For index = 0 To 50
            If charData = True Then
                MsgItem.ReplacementValues.Add("TestValue" & index.ToString)
            Else
                MsgItem.ReplacementValues.Add(1000 + index)
            End If
        Next
    End Sub

    Private Sub DeleteSelectedItem()
        Dim newPos As NodeDetail

        ' The node just above the deleted one becomes the selection after the reload. When nothing
        ' is above it, an empty NodeDetail is passed to SelectTreeItem instead.
        newPos = New NodeDetail
        If tvMessages.SelectedNode.PrevVisibleNode IsNot Nothing Then
            newPos = DirectCast(tvMessages.SelectedNode.PrevVisibleNode.Tag, NodeDetail)
        End If

        ' The row is deleted only if the selected node's key is found in MessageItems.
        ' RetrieveData then reloads the data before the tree is rebuilt from it.
        If MessageItems.SeekToPrimaryKey(DirectCast(tvMessages.SelectedNode.Tag, NodeDetail).Primarykey) Then
            MessageItems.DeleteByPrimaryKey(MessageItems.msg_pk)
            RetrieveData()
            LoadTreeView()
            SelectTreeItem(tvMessages.Nodes, newPos)
            SetObjectStates()
        End If
    End Sub

    ''' <summary>
    ''' Makes sure the target project has a language row for localeId, copying it from the form's
    ''' MessageLanguages. Nothing is added when the language already exists there or is missing from
    ''' MessageLanguages.
    ''' </summary>
    Private Sub EnsureLanguageOnProject(destLanguages As MessageLanguagesBO, projectPk As Integer, localeId As Integer)
        ' destLanguages is refilled on every call, so a row saved by an earlier call for the same
        ' project is found by the Seek below and is not added twice.
        destLanguages.FillByParentPrimaryKey(projectPk)

        ' This Seek also moves the form's MessageLanguages to the matching row, which the field
        ' copies below read from.
        If MessageLanguages.Seek("lng_codepage=" & localeId.ToString) = True Then
            If destLanguages.Seek("lng_codepage=" & localeId.ToString) = False Then
                destLanguages.NewRow()
                destLanguages.lng_prj_pk = projectPk
                destLanguages.lng_codepage = MessageLanguages.lng_codepage
                destLanguages.lng_isolanguage = MessageLanguages.lng_isolanguage
                destLanguages.lng_yes = MessageLanguages.lng_yes
                destLanguages.lng_no = MessageLanguages.lng_no
                destLanguages.lng_retry = MessageLanguages.lng_retry
                destLanguages.lng_cancel = MessageLanguages.lng_cancel
                destLanguages.lng_EventId = MessageLanguages.lng_EventId
                destLanguages.lng_baselanguage = MessageLanguages.lng_baselanguage
                destLanguages.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collects the search options from the search menu and reruns the search into MessagingSearch,
    ''' then requeries the results list bound to it.
    ''' </summary>
    Private Sub ExecuteSearch()
        Dim searchLng As Integer
        Dim mItem As ToolStripMenuItem

        searchLng = 0
        ' The languages submenu is built on first use so the loop below has items to read.
        If _IsSearchMenuBuilt = False Then BuildSearchLanguagesMenu()
        ' searchLng stays 0 when "All Languages" is checked, because the loop stops there.
        ' Otherwise it takes the Tag of the checked language item. Every entry in this drop-down
        ' must be a ToolStripMenuItem, since the loop variable has that type.
        For Each mItem In mi_Search_Languages.DropDownItems
            If mItem Is mi_Languages_AllLanguages AndAlso
               mItem.Checked = True Then
                Exit For
            ElseIf mItem.Checked = True Then
                searchLng = mItem.Tag
            End If
        Next

        MessagingSearch.FillWithSearchCriteria(_ProjectPk, txtSearchText.Text, mi_Search_KeyNames.Checked, mi_Search_MessageTitles.Checked,
                                               mi_Search_TextAreas.Checked, mi_Search_Messages.Checked, mi_Search_TextValues.Checked, searchLng)
        lstSearchResults.Requery()
    End Sub

    ''' <summary>
    ''' Returns the code page of the language folder that contains the selected node, or the
    ''' project's first base language when there is no selection, no enclosing language folder, or
    ''' the folder's language row is not found.
    ''' </summary>
    Private Function GetCurrentCodePage() As Integer
        Dim treeItem As TreeNode
        Dim retValue As Integer

        retValue = MessageLanguages.GetFirstBaseLanguageCodePage(_ProjectPk)
        treeItem = tvMessages.SelectedNode
        ' The walk climbs from the selected node through its parents and stops at the first
        ' language folder. For a message item under Messages > French > Errors, it stops at the
        ' French node.
        While treeItem IsNot Nothing
            If DirectCast(treeItem.Tag, NodeDetail).ItemType = NodeDetailType.LanguageDefaultFolder OrElse
               DirectCast(treeItem.Tag, NodeDetail).ItemType = NodeDetailType.LanguageFolder Then
                ' SeekToPrimaryKey also leaves MessageLanguages positioned on the found language
                ' row.
                If MessageLanguages.SeekToPrimaryKey(DirectCast(treeItem.Tag, NodeDetail).Primarykey) = False Then Exit While
                retValue = MessageLanguages.lng_codepage
                Exit While
            End If
            treeItem = treeItem.Parent
        End While

        Return retValue
    End Function

    Private Sub GoToSelectedSearchItem()
        Dim [goTo] As NodeDetail

        ' Uses the Tag of the first selected result as its search key, so at least one result must
        ' be selected before this runs.
        If MessagingSearch.Seek("search_PrimaryKey=" & CInt(lstSearchResults.SelectedItems(0).Tag).ToString) = True Then
            ' A message result opens a message node; any other type opens a text item.
            If MessagingSearch.search_Type = MessagingSearchType.Message Then
                [goTo] = New NodeDetail(MessagingSearch.search_PrimaryKey, NodeDetailType.MessageItem)
            Else
                [goTo] = New NodeDetail(MessagingSearch.search_PrimaryKey, NodeDetailType.TextItem)
            End If
            SelectTreeItem(tvMessages.Nodes, [goTo])
        End If
    End Sub

    Private Sub HandleCopyMissingToLanguageClick(sender As Object, e As EventArgs)
        Dim cpl As CopyMissingToLanguageDetail

        ' The clicked menu item's Tag carries both the source and the destination language for the
        ' copy.
        cpl = DirectCast(DirectCast(sender, ToolStripMenuItem).Tag, CopyMissingToLanguageDetail)
        CopyMissingItemsToNewLanguage(cpl.SourceLanguage, cpl.NewLanguage)
    End Sub

    Private Sub HandleCopyToLanguageClick(sender As Object, e As EventArgs)
        Dim ctl As CopyToLanguageDetail

        ctl = DirectCast(DirectCast(sender, ToolStripMenuItem).Tag, CopyToLanguageDetail)
        ' Positioning MessageItems on the item first makes it the current row when
        ' CopyItemToNewLanguage runs. If the key is not found, nothing is copied.
        If MessageItems.SeekToPrimaryKey(ctl.PrimaryKey) = True Then
            CopyItemToNewLanguage(ctl.NewLanguage)
        End If
    End Sub

    Private Sub HandleLanguageSearch(sender As Object, e As EventArgs)
        Dim menuItem As ToolStripMenuItem

        ' All language items are unchecked and then the clicked one is checked, so the submenu
        ' behaves like a single choice. ExecuteSearch relies on this when it reads the one checked
        ' item.
        For Each menuItem In mi_Search_Languages.DropDownItems
            menuItem.Checked = False
        Next
        DirectCast(sender, ToolStripMenuItem).Checked = True
        ' The chosen language's Tag is kept in _LastSearchLanguage, the same field ReadRegistry
        ' loads from the stored "Language" value.
        _LastSearchLanguage = DirectCast(sender, ToolStripMenuItem).Tag
    End Sub

    Private Sub HandleParentSizeChanged(sender As Object, e As EventArgs)
        UpdateSizeAndPosition()
    End Sub

    Private Sub LoadImages()
        ' These keys are the ImageKey values that CreateNode assigns. Flag icons are added later,
        ' one per locale, as the tree needs them.
        imgList.Images.Add("Rtf", My.Resources.Rtf_16)
        imgList.Images.Add("Text", My.Resources.Text_16)
        imgList.Images.Add("Language", My.Resources.Language_16)
        imgList.Images.Add("LanguageDefault", My.Resources.Language_Def_16)
        imgList.Images.Add("MessageFolder", My.Resources.Message_16)
        imgList.Images.Add("TextFolder", My.Resources.Text_Folder_16)
        imgList.Images.Add("Category", My.Resources.Folder_16)
        imgList.Images.Add("Settings", My.Resources.Settings_16)
    End Sub

    ''' <summary>
    ''' Fills both language combos with the code page of every row in MessageLanguages. When there
    ''' are no rows, MoveFirst returns False and both combos get an empty list.
    ''' </summary>
    Private Sub LoadLanguagesCombo()
        Dim langs As New List(Of Integer)

        If MessageLanguages.MoveFirst() = True Then
            Do
                langs.Add(MessageLanguages.lng_codepage)
            Loop While MessageLanguages.MoveNext() = True
        End If

        MessagingBasics.LoadListWithSpecificLanguages(cboLanguage, langs.ToArray)
        MessagingBasics.LoadListWithSpecificLanguages(cboLanguageText, langs.ToArray)
    End Sub

    Private Sub LoadTreeView()
        ' _IsLoadingTreeView stays True while the nodes are cleared and rebuilt. BeginUpdate and
        ' EndUpdate stop the tree view from repainting after each node is added.
        _IsLoadingTreeView = True
        tvMessages.BeginUpdate()
        tvMessages.Nodes.Clear()

        ' The root order is fixed by the call order: Project Settings, then Messages, then Text
        ' Values.
        LoadTreeView_Project()

        LoadTreeView_Messages()

        LoadTreeView_Text()

        ' Category counts are updated only after all three branches exist.
        UpdateCategoryItemCount(tvMessages.Nodes)

        tvMessages.EndUpdate()
        _IsLoadingTreeView = False
    End Sub

    Private Sub LoadTreeView_Threaded()
    End Sub

    ''' <summary>
    ''' Builds the Messages branch: one folder per language, category nodes under it and message
    ''' items under each category. Each item node's text is its event and key, so event 42 with key
    ''' "SaveFailed" reads "42 - SaveFailed".
    ''' </summary>
    Private Sub LoadTreeView_Messages()
        Dim msgFolder As TreeNode
        Dim lngFolder As TreeNode
        Dim categoryName As String
        Dim catNode As TreeNode

        msgFolder = CreateNode("Messages", 0, NodeDetailType.MessageFolder)
        categoryName = "Default"
        catNode = Nothing

        ' Languages are ordered by ISO language, and the descending boolean sort puts the
        ' base-language row first when two rows share an ISO language.
        MessageLanguages.CurrentDataTable.DefaultView.Sort = "lng_isolanguage, lng_baselanguage desc"

        For Each msgLanguage As MessageLanguagesBO In MessageLanguages.GetEnumerable()
            If msgLanguage.lng_baselanguage = True Then
                lngFolder = CreateNode(MessagingBasics.GetLanguageDisplayName(msgLanguage.lng_codepage), msgLanguage.lng_pk,
                                      NodeDetailType.LanguageDefaultFolder, msgLanguage.lng_codepage)
            Else
                lngFolder = CreateNode(MessagingBasics.GetLanguageDisplayName(msgLanguage.lng_codepage), msgLanguage.lng_pk,
                                        NodeDetailType.LanguageFolder, msgLanguage.lng_codepage)
            End If

            ' The filter keeps only the messages of this language. The filter and sort are cleared
            ' after each language.
            MessageItems.CurrentDataTable.DefaultView.RowFilter = "msg_language=" & msgLanguage.lng_codepage.ToString & " AND msg_type=" & CInt(MessageItemType.Message).ToString
            MessageItems.CurrentDataTable.DefaultView.Sort = "msg_Category, msg_Event, msg_Key"
            For Each msgItem As MessageItemsBO In MessageItems.GetEnumerable()
                ' Items with no category are grouped under a node named "Default".
                If String.IsNullOrEmpty(msgItem.msg_Category) Then
                    categoryName = "Default"
                Else
                    categoryName = msgItem.msg_Category
                End If
                ' A new category node starts only when the name differs from the previous row's.
                ' Because rows are sorted by category, equal names are adjacent and share one
                ' node. The comparison ignores case, so "Errors" followed by "errors" stays under
                ' one node.
                If catNode Is Nothing OrElse
                   catNode.Text.Equals(categoryName, StringComparison.OrdinalIgnoreCase) = False Then
                    catNode = CreateNode(categoryName, 0, NodeDetailType.Category)
                    lngFolder.Nodes.Add(catNode)
                End If

                catNode.Nodes.Add(CreateNode(msgItem.msg_event.ToString & " - " & msgItem.msg_key, msgItem.msg_pk, NodeDetailType.MessageItem))
            Next
            MessageItems.CurrentDataTable.DefaultView.RowFilter = ""
            MessageItems.CurrentDataTable.DefaultView.Sort = ""

            msgFolder.Nodes.Add(lngFolder)
            ' catNode is reset so that the next language folder starts its own category nodes
            ' instead of adding to the last category of this language.
            catNode = Nothing
        Next
        ' The languages sort is cleared so later enumerations of MessageLanguages are not left in
        ' tree order.
        MessageLanguages.CurrentDataTable.DefaultView.Sort = ""

        tvMessages.Nodes.Add(msgFolder)
    End Sub

    Private Sub LoadTreeView_Project()
        Dim projNode As TreeNode

        projNode = CreateNode("Project Settings", _ProjectPk, NodeDetailType.ProjectSettings)

        tvMessages.Nodes.Add(projNode)
    End Sub

    ''' <summary>
    ''' Builds the Text Values branch the same way as the Messages branch, but filters for text
    ''' items and labels each leaf with its key alone.
    ''' </summary>
    Private Sub LoadTreeView_Text()
        Dim msgFolder As TreeNode
        Dim lngFolder As TreeNode
        Dim categoryName As String
        Dim catNode As TreeNode

        msgFolder = CreateNode("Text Values", 0, NodeDetailType.TextFolder)
        categoryName = "Default"
        catNode = Nothing

        MessageLanguages.CurrentDataTable.DefaultView.Sort = "lng_isolanguage, lng_baselanguage desc"

        For Each msgLanguage As MessageLanguagesBO In MessageLanguages.GetEnumerable()
            If msgLanguage.lng_baselanguage = True Then
                lngFolder = CreateNode(MessagingBasics.GetLanguageDisplayName(msgLanguage.lng_codepage), msgLanguage.lng_pk,
                                      NodeDetailType.LanguageDefaultFolder, msgLanguage.lng_codepage)
            Else
                lngFolder = CreateNode(MessagingBasics.GetLanguageDisplayName(msgLanguage.lng_codepage), msgLanguage.lng_pk,
                                        NodeDetailType.LanguageFolder, msgLanguage.lng_codepage)
            End If

            ' Text values are grouped by title rather than by category.
            MessageItems.CurrentDataTable.DefaultView.RowFilter = "msg_language=" & msgLanguage.lng_codepage.ToString & " AND msg_type=" & CInt(MessageItemType.Text).ToString
            MessageItems.CurrentDataTable.DefaultView.Sort = "msg_Title, msg_Key"
            For Each msgItem As MessageItemsBO In MessageItems.GetEnumerable()
                ' An empty title groups the item under "Default", just as an empty category does
                ' for messages.
                If String.IsNullOrEmpty(msgItem.msg_title) Then
                    categoryName = "Default"
                Else
                    categoryName = msgItem.msg_title
                End If
                If catNode Is Nothing OrElse
                   catNode.Text.Equals(categoryName, StringComparison.OrdinalIgnoreCase) = False Then
                    catNode = CreateNode(categoryName, 0, NodeDetailType.Category)
                    lngFolder.Nodes.Add(catNode)
                End If

                catNode.Nodes.Add(CreateNode(msgItem.msg_key, msgItem.msg_pk, NodeDetailType.TextItem))
            Next
            MessageItems.CurrentDataTable.DefaultView.RowFilter = ""
            MessageItems.CurrentDataTable.DefaultView.Sort = ""

            msgFolder.Nodes.Add(lngFolder)
            catNode = Nothing
        Next
        MessageLanguages.CurrentDataTable.DefaultView.Sort = ""

        tvMessages.Nodes.Add(msgFolder)
    End Sub

    ''' <summary>
    ''' Moves the selected message or text item, or every message and text item directly under a
    ''' selected category, to the project picked in the dialog. Other node types are ignored.
    ''' </summary>
    Private Sub MoveSelectedItemToProject()
        Dim newProjectPk As Integer
        Dim itemNode As NodeDetail
        Dim destLanguages As MessageLanguagesBO

        ' newProjectPk starts as the current project, and its value after the dialog returns OK is
        ' the destination used for the moves.
        newProjectPk = _ProjectPk
        If ProjectSelectionDialog.ShowProjectDialog(newProjectPk) = DialogResult.OK Then
            MyWaitWindow.ShowWaitWindow("Moving...", "Moving the key(s), please wait...", MessagingCardinalPosition.Center)
            destLanguages = New MessageLanguagesBO
            destLanguages.FillByParentPrimaryKey(newProjectPk)

            If CType(tvMessages.SelectedNode.Tag, NodeDetail).ItemType = NodeDetailType.Category Then
                For Each selNode As TreeNode In tvMessages.SelectedNode.Nodes
                    itemNode = DirectCast(selNode.Tag, NodeDetail)
                    If itemNode.ItemType = NodeDetailType.MessageItem OrElse
                       itemNode.ItemType = NodeDetailType.TextItem Then
                        ' The item's language is added to the destination project before the move,
                        ' using the language read from its MessageItems row. When the key is not
                        ' found, the language check is skipped but the move call still runs.
                        If MessageItems.SeekToPrimaryKey(itemNode.Primarykey) = True Then EnsureLanguageOnProject(destLanguages, newProjectPk, MessageItems.msg_language)
                        MessageItemsBO.MoveItemToProject(itemNode.Primarykey, newProjectPk)
                    End If
                Next
            Else
                itemNode = DirectCast(tvMessages.SelectedNode.Tag, NodeDetail)
                If itemNode.ItemType = NodeDetailType.MessageItem OrElse
                   itemNode.ItemType = NodeDetailType.TextItem Then
                    If MessageItems.SeekToPrimaryKey(itemNode.Primarykey) = True Then EnsureLanguageOnProject(destLanguages, newProjectPk, MessageItems.msg_language)
                    MessageItemsBO.MoveItemToProject(itemNode.Primarykey, newProjectPk)
                End If
            End If
            ' Moved items no longer belong to the current project, so the data is retrieved again
            ' and the tree is rebuilt without them.
            RetrieveData()
            LoadTreeView()
            MyWaitWindow.HideWaitWindow()
        End If
    End Sub

    Private Sub OpenOutputFolder()
        ' Process.Start hands the project's output path to the shell, which opens the folder.
        Process.Start(MessageProjects.prj_outputpath)
    End Sub

    ''' <summary>
    ''' Chooses the editor page for the selected node and positions MessageItems on its row so the
    ''' bound controls show it. Spell checking as you type is turned on only for items whose
    ''' language uses the Rapidspell speller.
    ''' </summary>
    Private Sub ProcessSelectedNode()
        Dim nodeDetails As NodeDetail

        ' With no selection, the placeholder page is shown and nothing is read from a Tag.
        If tvMessages.SelectedNode Is Nothing Then
            pmEditor.SetActivePage(PageNotSelected)
            Exit Sub
        End If

        nodeDetails = tvMessages.SelectedNode.Tag
        Select Case nodeDetails.ItemType
            Case NodeDetailType.MessageItem
                ' The category and title lists are requeried before the item is shown, so values
                ' added since the last load appear in the combos.
                cboCategory.Requery()
                cboTitle.Requery()
                If MessageItems.NavigateToPrimaryKey(nodeDetails.Primarykey) = True Then
                    pmEditor.SetActivePage(PageItemEditor)
                    txtKey.Focus()
                Else
                    pmEditor.SetActivePage(PageNotSelected)
                End If
                ' The language's speller setting is found by the code page of the current
                ' MessageItems row. If no matching language row is found, checking as you type is
                ' turned off.
                If MessageLanguages.Seek("lng_codepage=" & MessageItems.msg_language.ToString) = True Then
                    If MessageLanguages.lng_SpellerLanguage = SpellerLanguages.Rapidspell Then
                        rapidSpellAsYouType1.CheckAsYouType = True
                    Else
                        rapidSpellAsYouType1.CheckAsYouType = False
                    End If
                Else
                    rapidSpellAsYouType1.CheckAsYouType = False
                End If


            Case NodeDetailType.TextItem
                cboTextValueCategory.Requery()
                ' Text items requery only their category list. They reuse txtKey for focus and
                ' follow the same speller rule as messages.
                If MessageItems.NavigateToPrimaryKey(nodeDetails.Primarykey) = True Then
                    pmEditor.SetActivePage(PageTextValue)
                    txtKey.Focus()
                Else
                    pmEditor.SetActivePage(PageNotSelected)
                End If
                If MessageLanguages.Seek("lng_codepage=" & MessageItems.msg_language.ToString) = True Then
                    If MessageLanguages.lng_SpellerLanguage = SpellerLanguages.Rapidspell Then
                        rapidSpellAsYouType1.CheckAsYouType = True
                    Else
                        rapidSpellAsYouType1.CheckAsYouType = False
                    End If
                Else
                    rapidSpellAsYouType1.CheckAsYouType = False
                End If

            Case NodeDetailType.ProjectSettings
                pmEditor.SetActivePage(PageProjectSettings)

            Case Else
                pmEditor.SetActivePage(PageNotSelected)
        End Select
    End Sub

    Private Sub ReadRegistry()
        ' Each setting has a default used when it is absent. Boolean.Parse accepts only "True" or
        ' "False" (case-insensitive), so any other stored text raises a FormatException.
        cmdSearchArea.Checked = Boolean.Parse(MyRegistry.ReadString("ViewSearch", "False"))
        mi_Search_KeyNames.Checked = Boolean.Parse(MyRegistry.ReadString("SearchKeyNames", "True"))
        mi_Search_MessageTitles.Checked = Boolean.Parse(MyRegistry.ReadString("SearchMessageTitles", "True"))
        mi_Search_TextAreas.Checked = Boolean.Parse(MyRegistry.ReadString("SearchTextAreas", "True"))
        mi_Search_Messages.Checked = Boolean.Parse(MyRegistry.ReadString("IncludeMessages", "True"))
        mi_Search_TextValues.Checked = Boolean.Parse(MyRegistry.ReadString("IncludeTextValues", "True"))
        ' The stored search language defaults to 0 when absent.
        _LastSearchLanguage = MyRegistry.ReadInt32("Language", 0)
    End Sub

    Private Sub RemoveAllCopyMissingToHandlers()
        Dim handlerItem As ToolStripMenuItem

        ' RemoveHandler with the same AddressOf target detaches the Click handler from each
        ' drop-down item. Items that never had it attached are left as they are. Every entry must
        ' be a ToolStripMenuItem, since the loop variable has that type.
        For Each handlerItem In cmiCopyAllMissingToLanguage.DropDownItems
            RemoveHandler handlerItem.Click, AddressOf HandleCopyMissingToLanguageClick
        Next
    End Sub

    Private Sub RemoveAllCopyToHandlers()
        Dim handlerItem As ToolStripMenuItem

        ' Same detaching as for the copy-missing submenu, here for the single-item copy handlers.
        For Each handlerItem In cmiCopyToLanguage.DropDownItems
            RemoveHandler handlerItem.Click, AddressOf HandleCopyToLanguageClick
        Next
    End Sub

End Class
