' Partial class of the message editor form that holds its private types and the helpers that move
' data between three business objects (MessageProjects, MessageLanguages, MessageItems) and the
' tvMessages tree. Each tree node carries a NodeDetail in its Tag, and nodes are matched back to
' MessageItems rows by item type and primary key. RetrieveData loads all three objects through one
' stored procedure. Save, undo and rename routines change the rows, then rebuild the tree with
' LoadTreeView, reselect the prior item with SelectTreeItem and refresh menu states with
' SetObjectStates. The _IgnoreBrokenRules flag is raised only around bulk saves, and search
' settings are read from the registry on load and written back on close.
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Messaging

Imports Keyoti.RapidSpell
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports System.Data.SqlClient
Imports MicroFour.StrataFrame.Data

Partial Public Class MessageEditor
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

#Region " Private Declarations "

    ''' <summary>
    ''' Pairs a message row's primary key with the language it is to be copied to.
    ''' </summary>
    Private Structure CopyToLanguageDetail
        Public PrimaryKey As Integer
        Public NewLanguage As Integer

        Public Sub New(ByVal primaryKeyArg As Integer, ByVal newLanguageArg As Integer)
            PrimaryKey = primaryKeyArg
            NewLanguage = newLanguageArg
        End Sub
    End Structure

    ''' <summary>
    ''' Pairs a source language with a target language, for copying every entry the target lacks.
    ''' </summary>
    Private Structure CopyMissingToLanguageDetail
        Public SourceLanguage As Integer
        Public NewLanguage As Integer

        Public Sub New(ByVal sourceLanguageArg As Integer, ByVal newLanguageArg As Integer)
            SourceLanguage = sourceLanguageArg
            NewLanguage = newLanguageArg
        End Sub
    End Structure

    ''' <summary>
    ''' Value stored in each tree node's Tag. ItemType together with Primarykey identifies the node
    ''' when the tree is searched after a rebuild.
    ''' </summary>
    Private Structure NodeDetail
        Public ItemType As NodeDetailType
        ''' <summary>
        ''' Label text without the item-count suffix; UpdateCategoryItemCount builds category
        ''' captions from it, so repeated refreshes do not stack suffixes.
        ''' </summary>
        Public OriginalText As String
        Public Primarykey As Integer

        Public Sub New(ByVal primaryKeyArg As Integer, ByVal itemTypeArg As NodeDetailType)
            Primarykey = primaryKeyArg
            ItemType = itemTypeArg
            OriginalText = ""
        End Sub

        Public Sub New(ByVal primaryKeyArg As Integer, ByVal itemTypeArg As NodeDetailType, ByVal originalTextArg As String)
            Primarykey = primaryKeyArg
            ItemType = itemTypeArg
            OriginalText = originalTextArg
        End Sub

    End Structure

    ''' <summary>
    ''' Values start at zero, so a default NodeDetail reads as a MessageFolder with primary key 0.
    ''' </summary>
    Private Enum NodeDetailType As Integer
        MessageFolder
        LanguageFolder
        MessageItem
        TextFolder
        TextItem
        LanguageDefaultFolder
        Category
        ProjectSettings

    End Enum

    ''' <summary>
    ''' SearchArea is the only member, so SetToolArea collapses the tool panel for any other value.
    ''' </summary>
    Private Enum ToolAreaType As Integer
        SearchArea
    End Enum

    ''' <summary>
    ''' The MdiClient whose Resize is handled, so the handler can be removed once Parent is Nothing.
    ''' </summary>
    Private _ResizeParent As MdiClient

#End Region

    ''' <summary>
    ''' Detaches HandleLanguageSearch from every language entry except All Languages, which never
    ''' gets that handler here.
    ''' </summary>
    Private Sub RemoveAllLanguageSearchHandlers()

        ' The loop variable is typed ToolStripMenuItem, so a separator or other item type in this
        ' drop-down would throw InvalidCastException.
        For Each oItem As ToolStripMenuItem In mi_Search_Languages.DropDownItems
            If oItem IsNot mi_Languages_AllLanguages Then
                RemoveHandler oItem.Click, AddressOf HandleLanguageSearch
            End If
        Next
    End Sub

    ''' <summary>
    ''' Handles an accepted label edit. Categories are renamed by rewriting the field on each child
    ''' row; message and text items are renamed by key across all languages.
    ''' </summary>
    Private Sub RenameSelectedItem(ByVal e As NodeLabelEditEventArgs)

        Dim selectedNodeDetail As NodeDetail = DirectCast(e.Node.Tag, NodeDetail)
        Dim oChildDetail As NodeDetail
        Dim selectedKey As String
        Dim selectedMsgType As MessageItemType
        Dim areOtherLangsRenamed As Boolean = False
        Select Case selectedNodeDetail.ItemType
            Case NodeDetailType.Category
                ' Message children hold the category name in msg_Category; all others hold it in
                ' msg_title.
                For Each childNode As TreeNode In e.Node.Nodes
                    oChildDetail = DirectCast(childNode.Tag, NodeDetail)
                    If MessageItems.SeekToPrimaryKey(oChildDetail.Primarykey) Then
                        If MessageItems.msg_type = MessageItemType.Message Then
                            MessageItems.msg_Category = e.Label
                        Else
                            MessageItems.msg_title = e.Label
                        End If
                        ' Resets the local detail; it has no effect on the node or its Tag.
                        oChildDetail = Nothing
                    End If
                Next
                ' Raised only for this save and lowered in Finally, so a save that throws cannot
                ' leave the flag set.
                _IgnoreBrokenRules = True
                Try
                    MessageItems.Save()
                Finally
                    _IgnoreBrokenRules = False
                End Try
                ' The data is reloaded and the tree rebuilt, because the renamed category groups
                ' its children under a new label. The editor page is cleared because the old nodes
                ' no longer exist.
                RetrieveData()
                LoadTreeView()
                pmEditor.SetActivePage(PageNotSelected)
            Case NodeDetailType.MessageItem, NodeDetailType.TextItem
                If MessageItems.SeekToPrimaryKey(selectedNodeDetail.Primarykey) Then
                    ' The old key is kept so the matching rows in other languages can be found
                    ' after this row takes the new key.
                    selectedKey = MessageItems.msg_key
                    MessageItems.msg_key = e.Label
                    ' Save's result is converted to Boolean here, so any nonzero result cancels
                    ' the label edit and shows the error.
                    If MessageItems.Save() Then
                        e.CancelEdit = True
                        InfoBox.ErrorBox("Broken Rules Exist", "There cannot be any broken rules on the primary key being renamed.", Me, Nothing)
                    Else
                        selectedMsgType = MessageItems.msg_type
                        MyWaitWindow.ShowWaitWindow("Renaming...", "Updating other languages, please wait...")
                        ' Rows of every language sharing the old key and the same message type
                        ' receive the new key. The row just saved already has the new key and is
                        ' skipped, unless the label equals the old key. The string match is
                        ' case-sensitive.
                        For Each oItem As MessageItemsBO In MessageItems.GetEnumerable()
                            If oItem.msg_key.Equals(selectedKey) AndAlso oItem.msg_type = selectedMsgType Then
                                oItem.msg_key = e.Label
                                areOtherLangsRenamed = True
                            End If
                        Next
                        _IgnoreBrokenRules = True
                        Try
                            MessageItems.Save()
                        Finally
                            _IgnoreBrokenRules = False
                        End Try
                        ' LoadTreeView replaces the edited node, so the item is found again by its
                        ' type and primary key.
                        If areOtherLangsRenamed Then
                            oChildDetail = New NodeDetail(selectedNodeDetail.Primarykey, selectedNodeDetail.ItemType, selectedNodeDetail.OriginalText)
                            LoadTreeView()
                            SelectTreeItem(tvMessages.Nodes, oChildDetail)
                        End If
                        MyWaitWindow.HideWaitWindow()
                    End If
                Else
                    e.CancelEdit = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Result sets from the procedure are filled into the listed business objects in order, so the
    ''' order must match the procedure's output.
    ''' </summary>
    Private Sub RetrieveData()
        Dim cmd As New SqlCommand("dbo.GetAll_MessagingProjectData")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@projectPk", SqlDbType.Int).Value = _ProjectPk
        BusinessLayer.FillMultipleDataTables(cmd, MessageProjects, MessageLanguages, MessageItems)

    End Sub

    ''' <summary>
    ''' The reload test must run before Save, because after a save the Original and Current row
    ''' versions no longer differ.
    ''' </summary>
    Private Sub SaveChanges()

        ' With no selection this stays a default detail, which SelectTreeItem matches only if some
        ' node has type MessageFolder and key 0.
        Dim selectedNode As New NodeDetail
        Dim reloadItem As Boolean = False

        If tvMessages.SelectedNode IsNot Nothing AndAlso tvMessages.SelectedNode.Tag IsNot Nothing Then
            selectedNode = DirectCast(tvMessages.SelectedNode.Tag, NodeDetail)
        End If

        If Not MessageItems.IsEmpty Then
            ' The tree is rebuilt only when key, event, language, category or title differ from
            ' their original values, since those fields place and label nodes. The Original row version
            ' must exist and these columns must not be null.
            reloadItem = (CStr(MessageItems.CurrentRow("msg_Key", DataRowVersion.Original)).Equals(CStr(MessageItems.CurrentRow("msg_Key", DataRowVersion.Current))) AndAlso
                          CInt(MessageItems.CurrentRow("msg_Event", DataRowVersion.Original)).Equals(CInt(MessageItems.CurrentRow("msg_Event", DataRowVersion.Current))) AndAlso
                          CInt(MessageItems.CurrentRow("msg_language", DataRowVersion.Original)).Equals(CInt(MessageItems.CurrentRow("msg_language", DataRowVersion.Current))) AndAlso
                          CStr(MessageItems.CurrentRow("msg_Category", DataRowVersion.Original)).Equals(CStr(MessageItems.CurrentRow("msg_Category", DataRowVersion.Current))) AndAlso
                          CStr(MessageItems.CurrentRow("msg_Title", DataRowVersion.Original)).Equals(CStr(MessageItems.CurrentRow("msg_Title", DataRowVersion.Current)))) = False
        End If

        ' The tree is rebuilt only when the save succeeds and a placing or labelling field
        ' changed. Button states are refreshed after every successful save.
        If Save() = SaveUndoResult.Success Then
            If reloadItem Then
                LoadTreeView()
                SelectTreeItem(tvMessages.Nodes, selectedNode)
            End If
            SetObjectStates()
        End If

    End Sub

    ''' <summary>
    ''' Depth-first search for the node whose Tag has the same ItemType and Primarykey; OriginalText
    ''' is ignored. The found node is expanded with its subtree, selected and processed, and True is
    ''' returned.
    ''' </summary>
    Private Function SelectTreeItem(ByVal parentNodes As TreeNodeCollection, ByVal item As NodeDetail) As Boolean

        Dim isItemSelected As Boolean = False

        ' While the tree is being built, nothing is selected and False is returned.
        If _IsLoadingTreeView Then Return False

        For Each childNode As TreeNode In parentNodes
            If DirectCast(childNode.Tag, NodeDetail).ItemType = item.ItemType AndAlso DirectCast(childNode.Tag, NodeDetail).Primarykey = item.Primarykey Then
                isItemSelected = True
                childNode.ExpandAll()
                tvMessages.SelectedNode = childNode
                Exit For
            End If
            ' Children are searched only when this node did not match, and the loop stops as soon
            ' as a deeper level reports a match.
            If Not isItemSelected AndAlso childNode.Nodes.Count > 0 Then
                isItemSelected = SelectTreeItem(childNode.Nodes, item)
                If isItemSelected Then Exit For
            End If
        Next

        If isItemSelected Then
            ProcessSelectedNode()
        End If

        Return isItemSelected
    End Function

    ''' <summary>
    ''' The common repository gets a fixed title and image, and packaging is disabled. The
    ''' repository flag is set here and passed to the settings control.
    ''' </summary>
    Private Sub SetFormHeader()

        If MessageProjects.prj_pk = MessageProjects.GetCommonRepositoryPrimaryKey() Then
            grdHeader.HeaderImage = My.Resources.server_message
            grdHeader.Title = "Common Message Repository"
            cmdPackage.Enabled = False
            _IsRepository = True
            ProjectSettingsControl1.IsRepository = _IsRepository
        Else
            grdHeader.Title = MessageProjects.prj_title
        End If

    End Sub

    ''' <summary>
    ''' Shows Save and Undo only while one of the three business objects is dirty, and enables
    ''' context-menu items by the selected node's type.
    ''' </summary>
    Private Sub SetObjectStates()

        Dim isDirty As Boolean = MessageItems.IsDirty OrElse MessageLanguages.IsDirty OrElse MessageProjects.IsDirty
        Dim isItemSelected As Boolean = tvMessages.SelectedNode IsNot Nothing
        ' The Category default is never used unselected, because every selection-dependent item
        ' below also requires isItemSelected.
        Dim selectedItemType As NodeDetailType = NodeDetailType.Category

        SepItemActions.Visible = isDirty
        Item_Save.Visible = isDirty
        Item_Undo.Visible = isDirty

        If isItemSelected Then
            selectedItemType = CType(tvMessages.SelectedNode.Tag, NodeDetail).ItemType
        End If

        cmiAdd.Enabled = isItemSelected
        ' Example: with a TextItem selected and an empty copy-to-language list, Delete, Copy and
        ' Copy Key Name are enabled but Copy To Language is not.
        cmiDelete.Enabled = isItemSelected AndAlso (selectedItemType = NodeDetailType.MessageItem OrElse selectedItemType = NodeDetailType.TextItem)
        cmiCopy.Enabled = cmiDelete.Enabled
        cmiCopyKeyName.Enabled = cmiDelete.Enabled
        cmiCopyToLanguage.Enabled = cmiDelete.Enabled AndAlso cmiCopyToLanguage.DropDownItems.Count > 0
        ' Unlike the other items, this depends only on its drop-down having entries, not on any
        ' selection.
        cmiCopyAllMissingToLanguage.Enabled = cmiCopyAllMissingToLanguage.DropDownItems.Count > 0
        cmiMoveToProject.Enabled = isItemSelected AndAlso (selectedItemType = NodeDetailType.MessageItem OrElse selectedItemType = NodeDetailType.TextItem OrElse selectedItemType = NodeDetailType.Category)
        cmiRename.Enabled = isItemSelected AndAlso (selectedItemType = NodeDetailType.MessageItem OrElse selectedItemType = NodeDetailType.TextItem OrElse selectedItemType = NodeDetailType.Category)

    End Sub

    ''' <summary>
    ''' The search page is shown when its toolbar button is checked; otherwise the bottom tool panel
    ''' is collapsed.
    ''' </summary>
    Private Sub SetToolArea(ByVal toolType As ToolAreaType)
        Select Case toolType
            Case ToolAreaType.SearchArea
                If cmdSearchArea.Checked Then
                    pmTools.SetActivePage(PageSearchArea)
                    spToolsBottom.Panel2Collapsed = False
                Else
                    spToolsBottom.Panel2Collapsed = True
                End If
            Case Else
                spToolsBottom.Panel2Collapsed = True
        End Select
    End Sub

    ''' <summary>
    ''' Post-order walk: each node's children are updated before the node itself. A category shows
    ''' its direct child count, e.g. OriginalText "Errors" with three children gives "Errors (3)".
    ''' </summary>
    Private Sub UpdateCategoryItemCount(ByVal parentNodes As TreeNodeCollection)

        For Each childNode As TreeNode In parentNodes
            If childNode.Nodes.Count > 0 Then
                UpdateCategoryItemCount(childNode.Nodes)
            End If
            Dim oChildDetail As NodeDetail = DirectCast(childNode.Tag, NodeDetail)
            If oChildDetail.ItemType = NodeDetailType.Category Then
                childNode.Text = oChildDetail.OriginalText & " (" & childNode.Nodes.Count.ToString("n0") & ")"
            End If
            oChildDetail = Nothing
        Next

        ' Project-wide totals fill the six counters; when the query returns anything other than
        ' exactly one row, all six show "...".
        Dim dt As DataTable = MessageItemsBO.GetItemTotalsByProject(_ProjectPk)
        Dim cnt As Integer

        If dt.Rows.Count = 1 Then
            cnt = CType(dt.Rows(0)("UniqueMessageCount"), Integer)
            tdCount.Items(0).Value = cnt.ToString("n0")
            cnt = CType(dt.Rows(0)("TotalMessageCount"), Integer)
            tdCount.Items(1).Value = cnt.ToString("n0")
            cnt = CType(dt.Rows(0)("UniqueTextValueCount"), Integer)
            tdCount.Items(2).Value = cnt.ToString("n0")
            cnt = CType(dt.Rows(0)("TotalTextValueCount"), Integer)
            tdCount.Items(3).Value = cnt.ToString("n0")
            cnt = CType(dt.Rows(0)("UniqueKeyCount"), Integer)
            tdCount.Items(4).Value = cnt.ToString("n0")
            cnt = CType(dt.Rows(0)("TotalKeyCount"), Integer)
            tdCount.Items(5).Value = cnt.ToString("n0")
        Else
            tdCount.Items(0).Value = "..."
            tdCount.Items(1).Value = "..."
            tdCount.Items(2).Value = "..."
            tdCount.Items(3).Value = "..."
            tdCount.Items(4).Value = "..."
            tdCount.Items(5).Value = "..."
        End If
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Fills the parent's client area from its top-left corner; with no parent nothing changes.
    ''' </summary>
    Public Sub UpdateSizeAndPosition()

        If Parent IsNot Nothing Then
            Me.Left = 0
            Me.Top = 0
            Me.Width = Parent.ClientRectangle.Width
            Me.Height = Parent.ClientRectangle.Height
        End If

    End Sub

    ''' <summary>
    ''' Reverts all three business objects and reselects the previous item by type and primary key,
    ''' without rebuilding the tree.
    ''' </summary>
    Private Sub UndoChanges()
        ' With no selected node there is nothing to reselect after the undo.
        Dim isNodeSelected As Boolean = tvMessages.SelectedNode IsNot Nothing
        Dim selectedNode As New NodeDetail
        If isNodeSelected Then selectedNode = DirectCast(tvMessages.SelectedNode.Tag, NodeDetail)

        MessageItems.Undo()
        MessageLanguages.Undo()
        MessageProjects.Undo()

        If isNodeSelected Then SelectTreeItem(tvMessages.Nodes, selectedNode)

        SetObjectStates()
    End Sub

    ''' <summary>
    ''' Example: with entries ordered All Languages, then languages tagged 1 and 2, checking only
    ''' the second gives 2. If All Languages is checked, the loop stops and _LastSearchLanguage is
    ''' written.
    ''' </summary>
    Private Sub WriteRegistry()
        Dim selectedLang As Integer = _LastSearchLanguage
        For Each toolItem As ToolStripMenuItem In mi_Search_Languages.DropDownItems
            ' The language last chosen (or read at open) is written when nothing is checked, or
            ' when All Languages is checked and comes before any other checked entry. Otherwise
            ' the last checked language wins.
            If toolItem Is mi_Languages_AllLanguages AndAlso toolItem.Checked Then
                Exit For
            End If
            If toolItem.Checked Then
                ' Each checked language entry must hold an Integer in its Tag.
                selectedLang = CType(toolItem.Tag, Integer)
            End If
        Next
        ' Each menu check state is stored as the text of a Boolean.
        MyRegistry.WriteValue("ViewSearch", cmdSearchArea.Checked.ToString())
        MyRegistry.WriteValue("SearchKeyNames", mi_Search_KeyNames.Checked.ToString())
        MyRegistry.WriteValue("SearchMessageTitles", mi_Search_MessageTitles.Checked.ToString())
        MyRegistry.WriteValue("SearchTextAreas", mi_Search_TextAreas.Checked.ToString())
        MyRegistry.WriteValue("IncludeMessages", mi_Search_Messages.Checked.ToString())
        MyRegistry.WriteValue("IncludeTextValues", mi_Search_TextValues.Checked.ToString())
        MyRegistry.WriteValue("Language", selectedLang)
    End Sub

#Region " Protected Events "

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Settings are written before the base call raises FormClosing, so they are saved even if
        ' a handler later cancels the close.
        WriteRegistry()
        MyBase.OnFormClosing(e)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ReadRegistry()
        ' Starting the timer defers its Tick work until after OnLoad returns and the message loop
        ' runs.
        tmStart.Enabled = True
    End Sub

    Protected Overrides Sub OnParentChanged(ByVal e As System.EventArgs)
        MyBase.OnParentChanged(e)
        If Parent IsNot Nothing Then
            ' The parent must be an MdiClient, or the cast throws. The client is stored so its
            ' handler can be removed after Parent becomes Nothing.
            AddHandler CType(Parent, MdiClient).Resize, AddressOf HandleParentSizeChanged
            _ResizeParent = CType(Parent, MdiClient)
        Else
            ' Exceptions from removing the handler are swallowed, for instance when no MdiClient
            ' was ever stored.
            Try
                RemoveHandler _ResizeParent.Resize, AddressOf HandleParentSizeChanged
            Catch ex As Exception

            End Try
        End If

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Key of the project whose data RetrieveData loads and whose totals UpdateCategoryItemCount
    ''' shows.
    ''' </summary>
    Public ReadOnly Property ProjectPk() As Integer
        Get
            Return _ProjectPk
        End Get
    End Property

#End Region

End Class
