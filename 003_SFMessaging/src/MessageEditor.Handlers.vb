' Edits the messages and text items of one project in a tree-based form. A one-shot timer starts a
' background load, and the completion handler then fills the header, tree and language lists
' before leaving the loading page. Tree selection, context menus and search results all work
' through the shared MessageItems and MessageLanguages business objects, so several routines save
' and restore or re-seek the current row. New and copied rows are saved with broken rules ignored.
' The tree is then rebuilt and the new or source node is selected again.
Imports MicroFour.StrataFrame.Strings
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Business
Imports System.ComponentModel
Imports System.IO

Partial Public Class MessageEditor
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    ''' <summary>
    ''' Set to True only around the Save calls that create new rows.
    ''' MessageItems_BusinessRulesChecked reads it to force those saves through even when rules
    ''' fail. It is reset in a Finally block, so an exception in Save cannot leave later user saves
    ''' forced.
    ''' </summary>
    Private _IgnoreBrokenRules As Boolean = False
    ''' <summary>
    ''' While True, BeforeSelect and AfterSelect do nothing. Selection changes made while the tree
    ''' is being filled therefore neither raise the unsaved-changes prompt nor load an item.
    ''' </summary>
    Private _IsLoadingTreeView As Boolean = False
    Private _IsRepository As Boolean = False
    ''' <summary>
    ''' Together with the language count, this lets BuildSearchLanguagesMenu skip rebuilding when
    ''' the menu already matches the language list.
    ''' </summary>
    Private _IsSearchMenuBuilt As Boolean = False
    ''' <summary>
    ''' Codepage that BuildSearchLanguagesMenu compares against each menu item's Tag, so the
    ''' matching language is re-applied after a rebuild.
    ''' </summary>
    Private _LastSearchLanguage As Integer = 0
    ''' <summary>
    ''' Assigned once in the constructor. It scopes the combo list queries, is stamped on every new
    ''' row in AddNewItem, and is passed to package generation.
    ''' </summary>
    Private _ProjectPk As Integer = 0


    ''' <summary>
    ''' No data is read here. The form only prepares controls and shows the loading page, which
    ''' stays active until bwLoad completes.
    ''' </summary>
    Public Sub New(ByVal projectPk As Integer)
        _ProjectPk = projectPk
        InitializeComponent()

        ' The bottom tool panel starts hidden.
        spToolsBottom.Panel2Collapsed = True

        ' The spelling user dictionary sits in the folder of the running assembly.
        Dim userDictionaryFile As String = AddBS(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location))
        userDictionaryFile &= "LocalizationUserDictionary.dic"
        rapidSpellAsYouType1.UserDictionaryFile = userDictionaryFile
        ' Spell checking as you type covers only the message text and data boxes.
        rapidSpellAsYouType1.TextComponents = New Keyoti.RapidSpell.IAYTTextBox() {txtMessage, txtData}

        pmEditor.SetActivePage(PageLoading)
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. An exception thrown by RetrieveData does not surface here; it
    ''' arrives as e.Error in RunWorkerCompleted.
    ''' </summary>
    Private Sub bwLoad_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwLoad.DoWork
        RetrieveData()
    End Sub

    ''' <summary>
    ''' Raised back on the UI thread, so controls can be touched here. The project title must be
    ''' loaded before it is shown. A failed retrieval is shown, and the loading page stays up.
    ''' </summary>
    Private Sub bwLoad_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwLoad.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MicroFour.StrataFrame.Application.StrataFrameApplication.ShowRedExceptionDialog(e.Error)
            Return
        End If
        Me.Text = MessageProjects.prj_title
        grdHeader.Title = Me.Text

        ' These steps fill the UI from the data that RetrieveData loaded, so they run only after
        ' the worker has succeeded.
        ProjectSettingsControl1.RequeryList()

        SetFormHeader()
        LoadImages()
        LoadTreeView()
        LoadLanguagesCombo()

        pmEditor.SetActivePage(PageNotSelected)
    End Sub

    Private Sub tmStart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmStart.Tick
        ' Disabling the timer first makes the tick one-shot. Calling RunWorkerAsync again while
        ' the worker is busy would throw InvalidOperationException.
        tmStart.Enabled = False
        bwLoad.RunWorkerAsync()
    End Sub


    Private Sub lstSearchResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSearchResults.DoubleClick
        ' Double-clicking empty space leaves nothing selected, and GoToSelectedSearchItem needs a
        ' selected row.
        If lstSearchResults.SelectedItems.Count > 0 Then
            GoToSelectedSearchItem()
        End If
    End Sub
    Private Sub lstSearchResults_AfterRequery() Handles lstSearchResults.AfterRequery
        ' "n0" gives group separators and no decimals; for example, 1234 shows as 1,234 under
        ' en-US formatting.
        lblKeyCount.Text = lstSearchResults.Items.Count.ToString("n0")
    End Sub
    Private Sub txtSearchText_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchText.KeyUp
        ' KeyData includes modifier keys, so only a plain Enter starts a search; Shift+Enter does
        ' not match.
        If e.KeyData = Keys.Enter Then
            e.Handled = True
            ExecuteSearch()
        End If
    End Sub
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        ExecuteSearch()
    End Sub
    Private Sub cmdSearchOptions_DropDownOpening(sender As Object, e As EventArgs) Handles cmdSearchOptions.DropDownOpening
        ' The menu is checked each time the dropdown opens, and BuildSearchLanguagesMenu returns
        ' early when nothing has changed.
        BuildSearchLanguagesMenu()
    End Sub
    Private Sub mi_Languages_AllLanguages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mi_Languages_AllLanguages.Click
        ' Routes through the shared language handler with the All Languages item as sender, the
        ' same as a dynamically built language item.
        HandleLanguageSearch(mi_Languages_AllLanguages, EventArgs.Empty)
    End Sub
    Private Sub lstSearchResults_ListPopulating(e As ListPopulatingEventArgs) Handles lstSearchResults.ListPopulating
        ' The list is populated from MessagingSearch, passing the List clone type.
        e.Parameters(0).Value = MessagingSearch
        e.Parameters(1).Value = BusinessCloneDataType.List
    End Sub
    Private Sub lstSearchResults_RowPopulating(ByVal e As RowPopulatingEventArgs) Handles lstSearchResults.RowPopulating
        Dim searchResult As MessagingSearchBO = CType(e.BusinessObject, MessagingSearchBO)

        ' Text items hold plain text. Every other type is treated as RTF and converted to plain
        ' text for column 2.
        If searchResult.search_Type = MessagingSearchType.TextItem Then
            e.Values.ItemByColumnIndex(2).DisplayValue = searchResult.search_Text
        Else
            e.Values.ItemByColumnIndex(2).DisplayValue = RtfToText(searchResult.search_Text)
        End If

        e.Values.ItemByColumnIndex(3).DisplayValue = MessagingBasics.GetLanguageDisplayName(searchResult.search_Language)
        ' Only messages get the "rtf" icon; text items and any other type share "text".
        Select Case searchResult.search_Type
            Case MessagingSearchType.Message
                e.ImageKey = "rtf"
            Case MessagingSearchType.TextItem
                e.ImageKey = "text"
            Case Else
                e.ImageKey = "text"
        End Select


    End Sub
    Private Sub cmdOpenOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenOutput.Click
        OpenOutputFolder()
    End Sub

    Private Sub cmdSearchArea_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearchArea.CheckedChanged
        SetToolArea(ToolAreaType.SearchArea)
    End Sub

    Private Sub lnkTestMessage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTestMessage.LinkClicked
        ' Opens the test menu at the link's right edge, growing upward and to the left.
        cmdTestValues.Show(lnkTestMessage, New System.Drawing.Point(lnkTestMessage.Width, 0), ToolStripDropDownDirection.AboveLeft)
    End Sub

    Private Sub cmi_Test_Character_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmi_Test_Character.Click
        ' True is passed from the character test entry and False from the numeric one.
        CreateTestMessage(True)
    End Sub

    Private Sub cmi_Test_Numeric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmi_Test_Numeric.Click
        CreateTestMessage(False)
    End Sub

    Private Sub cmiRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiRename.Click
        ' Label editing is enabled only for this explicit rename. AfterLabelEdit switches it off
        ' again.
        tvMessages.LabelEdit = True
        tvMessages.SelectedNode.BeginEdit()
    End Sub

    Private Sub cmiMoveToProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiMoveToProject.Click
        MoveSelectedItemToProject()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReload.Click
        ' Runs on the UI thread, unlike the initial load, and rebuilds only the tree. The editor
        ' returns to the no-selection page.
        RetrieveData()
        LoadTreeView()
        pmEditor.SetActivePage(PageNotSelected)
    End Sub

    Private Sub cmdPackage_Click(sender As Object, e As EventArgs) Handles cmdPackage.Click
        ' The current codepage supplies both the language display name and the codepage argument.
        MessageEditorBasics.GenerateXMLDocuments(_ProjectPk, MessagingBasics.GetLanguageDisplayName(GetCurrentCodePage), GetCurrentCodePage, False)
    End Sub

    Private Sub cmiCopyKeyName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiCopyKeyName.Click
        ' Seeks MessageItems to the row behind the selected node; nothing is copied if the row is
        ' not found.
        If MessageItems.SeekToPrimaryKey(CType(tvMessages.SelectedNode.Tag, NodeDetail).Primarykey) = True Then
            Clipboard.SetText(MessageItems.msg_key)
        End If
    End Sub
    Private Sub tvMessages_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvMessages.AfterLabelEdit
        ' e.Label is Nothing when the user cancels the edit, so the rename is skipped.
        If Not e.Label Is Nothing Then
            RenameSelectedItem(e)
        End If

        'Restore the label edit to false, this enables a double click to open the item editor
        tvMessages.LabelEdit = False
    End Sub

    Private Sub tvMessages_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvMessages.BeforeSelect
        If _IsLoadingTreeView = False Then
            ' A visible Item_Save stands for pending edits. Cancelling keeps the current node
            ' selected so those edits are not lost.
            If Item_Save.Visible = True Then
                InfoBox.AlertBox("Changes Exist", "Before another item can be selected, the existing selection needs to be saved or undone.", Me)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub cboCategory_ListPopulating(ByVal e As ListPopulatingEventArgs) Handles cboCategory.ListPopulating
        ' Each combo query takes the project key and an item type: Message for category and title,
        ' Text for the text-value category.
        e.Parameters(0).Value = _ProjectPk
        e.Parameters(1).Value = MessageItemType.Message
    End Sub

    Private Sub cboTitle_ListPopulating(ByVal e As ListPopulatingEventArgs) Handles cboTitle.ListPopulating
        e.Parameters(0).Value = _ProjectPk
        e.Parameters(1).Value = MessageItemType.Message
    End Sub

    Private Sub cboTextValueCategory_ListPopulating(ByVal e As ListPopulatingEventArgs) Handles cboTextValueCategory.ListPopulating
        e.Parameters(0).Value = _ProjectPk
        e.Parameters(1).Value = MessageItemType.Text
    End Sub

    Private Sub cmiCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiCopy.Click
        CopySelectedItem()
    End Sub

    Private Sub cmdGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerate.Click
        ' Only fills the field; the new event ID is stored when the item is saved.
        txtEventID.Value = MessageItems.GetNextEventID()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiDelete.Click
        DeleteSelectedItem()
    End Sub
    Private Sub cmiAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiAdd.Click
        AddNewItem()
    End Sub

    Private Sub cmTree_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmTree.Opening
        ' Both copy menus are rebuilt for the current selection each time the context menu opens,
        ' before item states are set.
        BuildCopyToLanguageMenu()
        BuildCopyMissingToLanguageMenu()
        SetObjectStates()
    End Sub
    Private Sub Item_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Save.Click
        SaveChanges()
    End Sub

    Private Sub Item_Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Undo.Click
        UndoChanges()
    End Sub

    Private Sub MessageItems_BusinessRulesChecked(e As BusinessRulesCheckedEventArgs) Handles MessageItems.BusinessRulesChecked
        ' Only the creation routines set the flag, so user-initiated saves still honour broken
        ' rules.
        If _IgnoreBrokenRules Then
            e.IgnoreRulesAndForceSave = True
        End If
    End Sub

    Private Sub MessageItems_IsDirtyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessageItems.IsDirtyChanged
        ' Any dirty-state change re-evaluates which buttons and menu items are enabled or visible.
        SetObjectStates()
    End Sub

    Private Sub MessageLanguages_AfterSave(e As MicroFour.StrataFrame.Data.AfterSaveUndoEventArgs) Handles MessageLanguages.AfterSave
        ' Saving languages rebuilds the tree and the language lists so they match the saved list.
        LoadTreeView()
        LoadLanguagesCombo()
    End Sub

    Private Sub MessageLanguages_IsDirtyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessageLanguages.IsDirtyChanged
        SetObjectStates()
    End Sub

    Private Sub MessageProjects_IsDirtyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessageProjects.IsDirtyChanged
        SetObjectStates()
    End Sub

    Private Sub tvMessages_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvMessages.AfterSelect
        ' Loading an item is skipped while the tree is being rebuilt.
        If _IsLoadingTreeView = False Then
            ProcessSelectedNode()
        End If
    End Sub
    ''' <summary>
    ''' Click handlers are attached through these helpers, and the matching Remove routines detach
    ''' them before each menu rebuild.
    ''' </summary>
    Private Sub AddCopyToHandler(ByVal item As ToolStripMenuItem)
        AddHandler item.Click, AddressOf HandleCopyToLanguageClick
    End Sub
    Private Sub AddCopyMissingToHandler(ByVal item As ToolStripMenuItem)
        AddHandler item.Click, AddressOf HandleCopyMissingToLanguageClick
    End Sub
    Private Sub AddLanguageSearchToHandler(ByVal item As ToolStripMenuItem)
        AddHandler item.Click, AddressOf HandleLanguageSearch
    End Sub

    ''' <summary>
    ''' The new row takes its category and language from the selection. An item node copies its own
    ''' values; a folder or category node walks up its ancestors for type, language and category.
    ''' 1033 is the fallback language.
    ''' </summary>
    Private Sub AddNewItem()
        Dim nodeDetail As NodeDetail = CType(tvMessages.SelectedNode.Tag, NodeDetail)
        Dim msg_Category As String = ""
        Dim msg_language As Integer = 1033

        ' For text items the grouping value lives in msg_title, not msg_Category.
        If nodeDetail.ItemType = NodeDetailType.MessageItem OrElse nodeDetail.ItemType = NodeDetailType.TextItem Then
            If MessageItems.SeekToPrimaryKey(nodeDetail.Primarykey) = True Then
                If nodeDetail.ItemType = NodeDetailType.MessageItem Then
                    msg_Category = MessageItems.msg_Category
                Else
                    msg_Category = MessageItems.msg_title
                End If

                msg_language = MessageItems.msg_language
            End If
        End If

        ' NewRow moves MessageItems off the source row, so the values above must be read first.
        MessageItems.NewRow()

        MessageItems.msg_prj_pk = _ProjectPk
        MessageItems.msg_Category = msg_Category

        Select Case nodeDetail.ItemType
            Case NodeDetailType.MessageItem
                MessageItems.msg_type = MessageItemType.Message
            Case NodeDetailType.TextItem
                MessageItems.msg_type = MessageItemType.Text
            Case Else
                ' First walk: the nearest Message or Text folder decides the type. If neither is
                ' found, msg_type keeps its value from NewRow.
                Dim treeNode As TreeNode = tvMessages.SelectedNode
                While Not treeNode Is Nothing
                    If CType(treeNode.Tag, NodeDetail).ItemType = NodeDetailType.MessageFolder Then
                        MessageItems.msg_type = MessageItemType.Message
                        Exit While
                    End If

                    If CType(treeNode.Tag, NodeDetail).ItemType = NodeDetailType.TextFolder Then
                        MessageItems.msg_type = MessageItemType.Text
                        Exit While
                    End If

                    treeNode = treeNode.Parent
                End While

                ' Second walk: the nearest language folder supplies the codepage. If its language
                ' row is not found, the fallback is kept.
                treeNode = tvMessages.SelectedNode
                While Not treeNode Is Nothing
                    If CType(treeNode.Tag, NodeDetail).ItemType = NodeDetailType.LanguageDefaultFolder OrElse CType(treeNode.Tag, NodeDetail).ItemType = NodeDetailType.LanguageFolder Then
                        If MessageLanguages.SeekToPrimaryKey(CType(treeNode.Tag, NodeDetail).Primarykey) = False Then Exit While
                        msg_language = MessageLanguages.lng_codepage
                        Exit While
                    End If

                    treeNode = treeNode.Parent
                End While

                treeNode = tvMessages.SelectedNode

                ' Third walk: the nearest Category node names the category; an empty label is
                ' stored as "Default".
                If String.IsNullOrEmpty(msg_Category) Then
                    While Not treeNode Is Nothing
                        If CType(treeNode.Tag, NodeDetail).ItemType = NodeDetailType.Category Then
                            Dim c As String = CType(treeNode.Tag, NodeDetail).OriginalText
                            If c.Length = 0 Then c = "Default"
                            msg_Category = c
                            Exit While
                        End If

                        treeNode = treeNode.Parent
                    End While
                End If
        End Select

        ' Messages keep the grouping in msg_Category, text items in msg_title, matching how it was
        ' read above.
        If MessageItems.msg_type = MessageItemType.Message Then
            MessageItems.msg_Category = msg_Category
        Else
            MessageItems.msg_title = msg_Category
        End If

        MessageItems.msg_language = msg_language

        ' Placeholder key built from the row count; for example, a count of 12 gives New_Key_12.
        MessageItems.msg_key = "New_Key_" & MessageItems.Count.ToString
        ' The placeholder row is incomplete, so rules are ignored to get it saved and given a
        ' primary key.
        _IgnoreBrokenRules = True
        Try
            MessageItems.Save()
        Finally
            _IgnoreBrokenRules = False
        End Try

        Dim newNode As NodeDetail

        ' The node is identified by the new primary key and item type, so SelectTreeItem can find
        ' it in the rebuilt tree.
        If MessageItems.msg_type = MessageItemType.Message Then
            newNode = New NodeDetail(MessageItems.msg_pk, NodeDetailType.MessageItem)
        Else
            newNode = New NodeDetail(MessageItems.msg_pk, NodeDetailType.TextItem)
        End If

        LoadTreeView()
        SelectTreeItem(tvMessages.Nodes, newNode)
        SetObjectStates()
    End Sub

    ''' <summary>
    ''' Offers every language except the one of the enclosing language folder. Each entry's Tag
    ''' carries the source and target codepages.
    ''' </summary>
    Private Sub BuildCopyMissingToLanguageMenu()
        Dim miLanguage As ToolStripMenuItem
        Dim treeNode As TreeNode
        Dim currentLanguage As Integer = 0

        RemoveAllCopyMissingToHandlers()
        ' The menu is cleared before the selection check, so it stays empty when nothing is
        ' selected.
        cmiCopyAllMissingToLanguage.DropDownItems.Clear()
        If tvMessages.SelectedNode Is Nothing Then Exit Sub

        treeNode = tvMessages.SelectedNode
        While Not treeNode Is Nothing
            If CType(treeNode.Tag, NodeDetail).ItemType = NodeDetailType.LanguageDefaultFolder OrElse CType(treeNode.Tag, NodeDetail).ItemType = NodeDetailType.LanguageFolder Then
                If MessageLanguages.SeekToPrimaryKey(CType(treeNode.Tag, NodeDetail).Primarykey) = False Then Exit While
                currentLanguage = MessageLanguages.lng_codepage
                Exit While
            End If

            treeNode = treeNode.Parent
        End While

        ' Zero means no language folder was found above the selection, and the menu is left empty.
        If currentLanguage > 0 Then
            ' Orders entries by ISO language, then lng_baselanguage descending. The sort is
            ' cleared afterward so other code sees the view unsorted.
            MessageLanguages.CurrentDataTable.DefaultView.Sort = "lng_isolanguage, lng_baselanguage desc"

            For Each m As MessageLanguagesBO In MessageLanguages.GetEnumerable
                If Not m.lng_codepage = currentLanguage Then
                    miLanguage = New ToolStripMenuItem(MessagingBasics.GetLanguageDisplayName(m.lng_codepage))
                    miLanguage.Image = GetFlagIconByLocaleId(m.lng_codepage, m.lng_baselanguage)
                    miLanguage.Tag = New CopyMissingToLanguageDetail(currentLanguage, m.lng_codepage)
                    AddCopyMissingToHandler(miLanguage)
                    cmiCopyAllMissingToLanguage.DropDownItems.Add(miLanguage)
                End If
            Next

            MessageLanguages.CurrentDataTable.DefaultView.Sort = ""
        End If
    End Sub

    ''' <summary>
    ''' Offers only languages that do not yet have an item with the selected item's key. Each
    ''' entry's Tag carries the source key and target codepage.
    ''' </summary>
    Private Sub BuildCopyToLanguageMenu()
        Dim miLanguage As ToolStripMenuItem
        Dim msg_key As String = ""
        Dim msg_pk As Integer

        RemoveAllCopyToHandlers()
        cmiCopyToLanguage.DropDownItems.Clear()

        If tvMessages.SelectedNode Is Nothing Then Exit Sub
        If CType(tvMessages.SelectedNode.Tag, NodeDetail).ItemType <> NodeDetailType.MessageItem AndAlso CType(tvMessages.SelectedNode.Tag, NodeDetail).ItemType <> NodeDetailType.TextItem Then Exit Sub

        ' The Seek calls below move the current row, so the row index is saved here and restored
        ' on every exit after this point.
        MessageItems.SaveCurrentRowIndex()

        If MessageItems.SeekToPrimaryKey(CType(tvMessages.SelectedNode.Tag, NodeDetail).Primarykey) = False Then
            MessageItems.RestoreCurrentRowIndex()
            Exit Sub
        End If

        msg_key = MessageItems.msg_key
        msg_pk = MessageItems.msg_pk

        MessageLanguages.CurrentDataTable.DefaultView.Sort = "lng_isolanguage, lng_baselanguage desc"

        For Each m As MessageLanguagesBO In MessageLanguages.GetEnumerable
            ' Single quotes are doubled for the filter syntax; for example, O'Brien becomes
            ' O''Brien. The item's own language always finds the source row, so it never appears
            ' in the menu.
            If MessageItems.Seek("msg_language=" & m.lng_codepage.ToString & " AND msg_key = '" & Replace(msg_key, "'", "''") & "'") = False Then
                miLanguage = New ToolStripMenuItem(MessagingBasics.GetLanguageDisplayName(m.lng_codepage))
                miLanguage.Image = GetFlagIconByLocaleId(m.lng_codepage, m.lng_baselanguage)
                miLanguage.Tag = New CopyToLanguageDetail(msg_pk, m.lng_codepage)
                AddCopyToHandler(miLanguage)
                cmiCopyToLanguage.DropDownItems.Add(miLanguage)
            End If
        Next

        MessageLanguages.CurrentDataTable.DefaultView.Sort = ""
        MessageItems.RestoreCurrentRowIndex()
    End Sub

    Private Sub BuildSearchLanguagesMenu()
        ' Skips the rebuild when the menu holds one entry per language plus All Languages; for
        ' example, 4 languages and 5 entries.
        If _IsSearchMenuBuilt = True AndAlso MessageLanguages.Count = mi_Search_Languages.DropDownItems.Count - 1 Then
            Exit Sub
        End If

        Dim removeArray As New List(Of ToolStripMenuItem)
        RemoveAllLanguageSearchHandlers()
        Dim miLanguage As ToolStripMenuItem

        ' Items are collected first and removed in a second loop, because removing from
        ' DropDownItems while enumerating it would break the For Each.
        For Each mi As ToolStripMenuItem In mi_Search_Languages.DropDownItems
            If Not mi Is mi_Languages_AllLanguages Then
                removeArray.Add(mi)
            End If
        Next

        For Each mi As ToolStripMenuItem In removeArray
            mi_Search_Languages.DropDownItems.Remove(mi)
        Next

        ' All Languages is checked by default, and stays checked if no item matches the last
        ' search language below.
        mi_Languages_AllLanguages.Checked = True

        MessageLanguages.CurrentDataTable.DefaultView.Sort = "lng_isolanguage, lng_baselanguage desc"

        For Each m As MessageLanguagesBO In MessageLanguages.GetEnumerable
            miLanguage = New ToolStripMenuItem(MessagingBasics.GetLanguageDisplayName(m.lng_codepage))
            miLanguage.Tag = m.lng_codepage
            miLanguage.CheckOnClick = True
            AddLanguageSearchToHandler(miLanguage)
            mi_Search_Languages.DropDownItems.Add(miLanguage)
        Next

        For Each mi As ToolStripMenuItem In mi_Search_Languages.DropDownItems
            ' Re-applies the last language by calling its handler as if the item had been clicked.
            If CInt(mi.Tag) = _LastSearchLanguage Then
                HandleLanguageSearch(mi, EventArgs.Empty)
                Exit For
            End If
        Next

        _IsSearchMenuBuilt = True
    End Sub
    ''' <summary>
    ''' Copies the current item within its own language. The key gets a suffix, so the copy keeps
    ''' the same language without repeating the key.
    ''' </summary>
    Private Sub CopySelectedItem()
        Dim templateItem As New MessageItemsBO

        ' The rows are cloned into a separate object so the source values survive NewRow moving
        ' MessageItems to the new row.
        templateItem.CopyDataFrom(MessageItems, BusinessCloneDataType.List)
        templateItem.SeekToPrimaryKey(MessageItems.msg_pk)

        MessageItems.NewRow()

        MessageItems.msg_Category = templateItem.msg_Category
        MessageItems.msg_custombuttons = templateItem.msg_custombuttons
        MessageItems.msg_event = templateItem.msg_event
        MessageItems.msg_function = templateItem.msg_function
        MessageItems.msg_height = templateItem.msg_height
        MessageItems.msg_icon = templateItem.msg_icon
        ' For example, key Err_Save with a count of 8 becomes Err_Save_8.
        MessageItems.msg_key = templateItem.msg_key & "_" & MessageItems.Count.ToString
        MessageItems.msg_language = templateItem.msg_language
        MessageItems.msg_prj_pk = templateItem.msg_prj_pk
        MessageItems.msg_sound = templateItem.msg_sound
        MessageItems.msg_text = templateItem.msg_text
        MessageItems.msg_timeout = templateItem.msg_timeout
        MessageItems.msg_title = templateItem.msg_title
        MessageItems.msg_type = templateItem.msg_type
        MessageItems.msg_width = templateItem.msg_width

        _IgnoreBrokenRules = True
        Try
            MessageItems.Save()
        Finally
            _IgnoreBrokenRules = False
        End Try

        Dim newNode As NodeDetail

        If MessageItems.msg_type = MessageItemType.Message Then
            newNode = New NodeDetail(MessageItems.msg_pk, NodeDetailType.MessageItem)
        Else
            newNode = New NodeDetail(MessageItems.msg_pk, NodeDetailType.TextItem)
        End If

        LoadTreeView()
        SelectTreeItem(tvMessages.Nodes, newNode)
        SetObjectStates()
    End Sub
    ''' <summary>
    ''' Copies the current item under the same key into newlanguage. This is the pairing that
    ''' BuildCopyToLanguageMenu checks for.
    ''' </summary>
    Private Sub CopyItemToNewLanguage(ByVal newlanguage As Integer)
        Dim templateItem As New MessageItemsBO

        templateItem.CopyDataFrom(MessageItems, BusinessCloneDataType.List)
        templateItem.SeekToPrimaryKey(MessageItems.msg_pk)

        MessageItems.NewRow()

        MessageItems.msg_Category = templateItem.msg_Category
        MessageItems.msg_custombuttons = templateItem.msg_custombuttons
        MessageItems.msg_event = templateItem.msg_event
        MessageItems.msg_function = templateItem.msg_function
        MessageItems.msg_height = templateItem.msg_height
        MessageItems.msg_icon = templateItem.msg_icon
        MessageItems.msg_key = templateItem.msg_key
        MessageItems.msg_language = newlanguage
        MessageItems.msg_prj_pk = templateItem.msg_prj_pk
        MessageItems.msg_sound = templateItem.msg_sound
        MessageItems.msg_text = templateItem.msg_text
        MessageItems.msg_timeout = templateItem.msg_timeout
        MessageItems.msg_title = templateItem.msg_title
        MessageItems.msg_type = templateItem.msg_type
        MessageItems.msg_width = templateItem.msg_width

        _IgnoreBrokenRules = True
        Try
            MessageItems.Save()
        Finally
            _IgnoreBrokenRules = False
        End Try
        ' The source node's Tag is read before LoadTreeView replaces the nodes, so the source
        ' item, not the copy, is reselected.
        Dim selectNode As NodeDetail = CType(Me.tvMessages.SelectedNode.Tag, NodeDetail)

        LoadTreeView()
        SelectTreeItem(tvMessages.Nodes, selectNode)
        SetObjectStates()

        InfoBox.AlertBox("Item Copied to " & MessagingBasics.GetLanguageDisplayName(newlanguage), _
                               "The item has been copied to the specified language.", Me, , MessagingCardinalPosition.Default, MessagingIcon.Success)
    End Sub

End Class
