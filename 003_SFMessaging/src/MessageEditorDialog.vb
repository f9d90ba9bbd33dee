Imports System
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.UI

Public Class MessageEditorDialog

    ''' <summary>
    ''' Primary Key for the selected project
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ProjectPrimaryKey() As Integer
        Get
            Return _ProjectPK
        End Get
    End Property
    Private _ProjectPK As Integer
    Private _ListSorter As ListViewColumnSorter
    Private _IsRepository As Boolean = False
    ''' <summary>
    ''' Default sort column for messages is 2 (Event ID). For text strings it is 1 (Key).
    ''' </summary>
    Private _LastMessageColumn As Integer = 2
    Private _LastTextStringColumn As Integer = 1
    ''' <summary>
    ''' The node currently selected in tvType, copied from its Tag.
    ''' </summary>
    Private _CurrentDetailItem As tvMessageItem = Nothing
    ''' <summary>
    ''' The view the grid columns were last built for.
    ''' </summary>
    Private _LastDetailItem As tvMessageItem = Nothing
    Private _InRequery As Boolean = False

    ''' <summary>
    ''' The various tree view item types
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum tvMessageType
        ''' <summary>
        ''' None is the "nothing formatted yet" value, used only for _LastDetailItem.
        ''' </summary>
        AllMessages
        MessagesByLanguage
        AllTextStrings
        TextStringsByLanguage
        None
    End Enum

    ''' <summary>
    ''' Simple object for storing extra information in the 
    ''' tree view's .Tag property
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure tvMessageItem
        Public ItemType As tvMessageType
        Public CodePage As Integer
    End Structure

    ''' <summary>
    ''' Constructor to init
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal ProjectPK As Integer)
        _ProjectPK = ProjectPK
        ' The default ItemType is AllMessages, so without this sentinel the first selection of the
        ' Messages node would match it and skip the column setup, leaving the designer columns in
        ' place.
        _LastDetailItem.ItemType = tvMessageType.None

        ' The business objects are created in InitializeComponent, so the fills must follow it.
        ' LoadTreeView comes last because it triggers a query that needs the project and
        ' languages.
        Me.InitializeComponent()

        Me.MessageProjects.FillByPrimaryKey(ProjectPK)
        Me.MessageLanguages.FillByParentPrimaryKey(ProjectPK)
        Me.Text = Me.MessageProjects.prj_title

        Me.SetFormHeader()
        Me.LoadTreeView()

    End Sub

    ''' <summary>
    ''' Setup the title filter combobox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadTitleCombo()
        '-- Init locals
        Dim dt As DataTable = Nothing
        Dim row As DataRow
        Dim lastItem As String = Me.cboTitleFilter.Text

        '-- Retrieve titles
        Me.cboTitleFilter.ComboBox.DisplayMember = ""
        Select Case _CurrentDetailItem.ItemType
            Case tvMessageType.AllMessages, tvMessageType.MessagesByLanguage
                dt = Me.MessageItems.GetDistinctApplicationTitles(_ProjectPK, MessageItemType.Message)

            Case tvMessageType.AllTextStrings, tvMessageType.TextStringsByLanguage
                dt = Me.MessageItems.GetDistinctApplicationTitles(_ProjectPK, MessageItemType.Text)

        End Select

        '-- Add '<All>' row
        row = dt.NewRow
        ' A placeholder row at index 0. lstMessages_ListPopulating translates it rather than
        ' filtering on it.
        row.Item("msg_title") = "<All>"
        dt.Rows.InsertAt(row, 0)
        Me.cboTitleFilter.ComboBox.DataSource = dt
        Me.cboTitleFilter.ComboBox.DisplayMember = "msg_title"

        If Me.cboTitleFilter.ComboBox.Items.Count > 0 Then
            ' Keeps the previous title selected when it still exists in the new list. Otherwise it
            ' falls back to "<All>".
            If Me.cboTitleFilter.ComboBox.FindStringExact(lastItem) >= 0 Then
                Me.cboTitleFilter.Text = lastItem
            Else
                Me.cboTitleFilter.ComboBox.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Set the current title
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetFormHeader()
        ' Only the common repository matches this key. It cannot be packaged, and _IsRepository is
        ' passed on to the properties dialog.
        Dim repository As Boolean = Me.MessageProjects.prj_pk = MessageProjects.GetCommonRepositoryPrimaryKey

        If repository Then
            Me.grdHeader.HeaderImage = My.Resources.Resources.server_message
            Me.grdHeader.Title = "Common Message Repository"
            Me.grdHeader.DetailText = "The Common Repository houses messages that will be available for all localization projects."
            Me.cmdPackage.Enabled = False
            Me._IsRepository = True

        Else
            ' Appends to the designer title, for example "Localization Message Editor - Sales".
            Me.grdHeader.Title &= " - " & Me.MessageProjects.prj_title

        End If

    End Sub

    ''' <summary>
    ''' Enable or disable the toolstrip buttons based on the current selected list view items
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetToolbarButtons()
        Dim TestSelectedItems As Boolean

        '-- test to see if an item is selected
        TestSelectedItems = Me.lstMessages.SelectedItems.Count > 0

        '-- edit/delete
        Me.cmdEdit.Enabled = TestSelectedItems
        Me.cmiEdit.Enabled = TestSelectedItems
        Me.cmdDelete.Enabled = TestSelectedItems
        Me.cmiDelete.Enabled = TestSelectedItems
        Me.cmdCopy.Enabled = TestSelectedItems
        Me.cmiCopy.Enabled = TestSelectedItems

        '-- Test copy/paste
        '   If we've got an item copied, then we can paste
        Me.cmdPaste.Enabled = MessageEditorBasics.CopyMessageExists
        Me.cmiPaste.Enabled = MessageEditorBasics.CopyMessageExists

        Me.cmiCopyKeyName.Enabled = TestSelectedItems

    End Sub

    ''' <summary>
    ''' Get the current code page, based upon the chosen tree view item
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCurrentCodePage() As Integer
        '-- Init locals
        Dim CodePage As Integer = 1033
        '
        Select Case _CurrentDetailItem.ItemType
            ' The All nodes carry code page 0, so they use the project's first base language. Any
            ' other type, including None, keeps 1033.
            Case tvMessageType.AllMessages, tvMessageType.AllTextStrings
                CodePage = MessageLanguages.GetFirstBaseLanguageCodePage(MessageProjects.prj_pk)
        
            Case tvMessageType.MessagesByLanguage, tvMessageType.TextStringsByLanguage
                CodePage = _CurrentDetailItem.CodePage

        End Select

        '
        Return CodePage
    End Function

    ''' <summary>
    ''' Show a code page for editing message information
    ''' </summary>
    ''' <param name="ItemPK"></param>
    ''' <remarks></remarks>
    Private Sub ShowItemEditor(Optional ByVal ItemPK As Integer = -1)

        Select Case _CurrentDetailItem.ItemType
            Case tvMessageType.AllMessages, tvMessageType.MessagesByLanguage
                ShowMessageItemEditor(ItemPK)

            Case tvMessageType.AllTextStrings, tvMessageType.TextStringsByLanguage
                ShowTextStringItemEditor(ItemPK)

        End Select

    End Sub

    ''' <summary>
    ''' Show a code page for editing message information
    ''' </summary>
    ''' <param name="ItemPK"></param>
    ''' <remarks></remarks>
    Private Sub ShowMessageItemEditor(Optional ByVal ItemPK As Integer = -1)
        '-- Init locals
        Dim dlg As New MessageItemEditorDialog(_ProjectPK, GetCurrentCodePage, ItemPK)
        Dim CurrentItem As Integer = -1

        '-- Get the current listview index
        If Me.lstMessages.SelectedItems.Count > 0 Then
            ' Reselection after the dialog is by list position, not by primary key.
            CurrentItem = Me.lstMessages.Items.IndexOf(Me.lstMessages.SelectedItems(0))
        End If

        '-- Edit and update the list, if it is ok'd
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The title list is reloaded first so a title added or changed in the dialog can
            ' appear in the filter.
            LoadTitleCombo()
            Me.lstMessages.Requery()

        End If

        '-- Set current index if we have it
        If CurrentItem <> -1 Then
            Me.lstMessages.Items(CurrentItem).Selected = True
        End If

        '-- Dispose the form
        dlg.Close()
        ' A form shown with ShowDialog is not disposed when it closes, so Dispose is called
        ' explicitly.
        dlg.Dispose()

    End Sub

    ''' <summary>
    ''' Show a code page for editing text string information
    ''' </summary>
    ''' <param name="ItemPK"></param>
    ''' <remarks></remarks>
    Private Sub ShowTextStringItemEditor(Optional ByVal ItemPK As Integer = -1)
        '-- Init locals
        Dim dlg As New TextValueDialog(_ProjectPK, GetCurrentCodePage, ItemPK)
        Dim CurrentItem As Integer = -1

        '-- Get the current listview index
        If Me.lstMessages.SelectedItems.Count > 0 Then
            CurrentItem = Me.lstMessages.Items.IndexOf(Me.lstMessages.SelectedItems(0))
        End If

        '-- Edit and update the list, if it is ok'd
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            LoadTitleCombo()
            Me.lstMessages.Requery()

        End If

        '-- Set current index if we have it
        If CurrentItem <> -1 Then
            Me.lstMessages.Items(CurrentItem).Selected = True
        End If

        '-- Dispose the form
        dlg.Close()
        dlg.Dispose()

    End Sub

    ''' <summary>
    ''' Delete the selected message
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteSelectedMessage()

        '-- Retrieve the message
        Me.MessageItems.FillByPrimaryKey(Me.lstMessages.SelectedItems(0).Tag)

        '-- Delete
        If Me.MessageItems.DeleteCurrentRow(False) > 0 Then
            Me.lstMessages.Requery()
        End If

    End Sub

    ''' <summary>
    ''' Make a copy of the selected message
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CopyMessage()

        '-- Setup the copy
        MessageEditorBasics.CopyMessagePK = CType(Me.lstMessages.SelectedItems(0).Tag, Integer)

        '-- Update
        SetToolbarButtons()

    End Sub

    ''' <summary>
    ''' Copy the current message to a specific project/codepage
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PasteMessage()
        '-- Copy, if successful, update the toolstrip
        If MessageEditorBasics.CopyMessage(MessageEditorBasics.CopyMessagePK, _ProjectPK, GetCurrentCodePage) Then
            Me.lstMessages.Requery()

        Else
            ' On failure the buttons are refreshed from MessageEditorBasics.CopyMessageExists.
            SetToolbarButtons()

        End If

    End Sub

    ''' <summary>
    ''' Set the status bar text
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetStatusBarText()

        Select Case _CurrentDetailItem.ItemType
            Case tvMessageType.AllMessages, tvMessageType.MessagesByLanguage
                Me.lblCurrentTitle.Text = "Messages:"
                ' Formats with group separators, for example 1234 shows as "1,234" under en-US.
                Me.lblCurrentCount.Text = String.Format("{0:n0}", Me.lstMessages.Items.Count)

            Case tvMessageType.AllTextStrings, tvMessageType.TextStringsByLanguage
                Me.lblCurrentTitle.Text = "Text Strings:"
                Me.lblCurrentCount.Text = String.Format("{0:n0}", Me.lstMessages.Items.Count)

        End Select

    End Sub

    ''' <summary>
    ''' Requery the details listview
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RequeryDetails()

        ' LoadTitleCombo rebinds the title combo, which can raise SelectedIndexChanged and call
        ' back into this method. The flag stops that nested call from formatting and querying a
        ' second time.
        If _InRequery = True Then
            Exit Sub
        Else
            _InRequery = True
        End If

        ' Columns are rebuilt only when the kind of view changes. Moving between two languages of
        ' the same kind keeps the columns and title list and only requeries.
        If _LastDetailItem.ItemType = tvMessageType.None OrElse _LastDetailItem.ItemType <> _CurrentDetailItem.ItemType Then
            '-- Reformat the grid
            Select Case _CurrentDetailItem.ItemType
                Case tvMessageType.AllMessages
                    FormatDetails_Message(True)

                Case tvMessageType.MessagesByLanguage
                    FormatDetails_Message(False)

                Case tvMessageType.AllTextStrings
                    FormatDetails_TextString(True)

                Case tvMessageType.TextStringsByLanguage
                    FormatDetails_TextString(False)

            End Select
            LoadTitleCombo()

        End If

        '-- request the data
        _LastDetailItem = Nothing
        _LastDetailItem.CodePage = _CurrentDetailItem.CodePage
        _LastDetailItem.ItemType = _CurrentDetailItem.ItemType

        Me.lstMessages.Requery()

        _InRequery = False

    End Sub

    ''' <summary>
    ''' Setup the grid to show messages
    ''' </summary>
    ''' <param name="AllMessages"></param>
    ''' <remarks></remarks>
    Private Sub FormatDetails_Message(ByVal AllMessages As Boolean)
        '-- Arrange the listview
        Dim DataSettings As ListViewPopulationSettings = New ListViewPopulationSettings

        Me.lstMessages.BeginUpdate()

        Me.lblFilter.Text = "Title:"

        Me.lstMessages.Columns.Clear()
        ' Columns must stay in the same order as the FormatColumns added below and the indexes
        ' used in lstMessages_RowPopulating.
        Me.lstMessages.Columns.Add("", 24, HorizontalAlignment.Left)
        Me.lstMessages.Columns.Add("Key", 180, HorizontalAlignment.Left)
        Me.lstMessages.Columns.Add("Event ID", 80, HorizontalAlignment.Left)

        If AllMessages Then
            Me.lstMessages.Columns.Add("Language", 150, HorizontalAlignment.Left)
        End If

        Me.lstMessages.Columns.Add("Function", 110, HorizontalAlignment.Left)
        Me.lstMessages.Columns.Add("Title", 180, HorizontalAlignment.Left)
        Me.lstMessages.Columns.Add("Modified", 140, HorizontalAlignment.Left)

        '-- Set the bo type
        DataSettings.BusinessObjectType = "SFMessaging.MessageItemsBO"

        '-- Set the bo values
        DataSettings.DisplayFieldNames.AddRange(New String() {"msg_key", "msg_event", "msg_function", "msg_title", "msg_created", "msg_modified"})

        '-- First column gets the icon
        DataSettings.FormatColumns.Add("", ListViewColumnPopulationType.FormattedString)
        ' Indexes refer to DisplayFieldNames: {0} msg_key, {1} msg_event, {3} msg_title, {5}
        ' msg_modified. msg_created is loaded but not shown.
        DataSettings.FormatColumns.Add("{0}", ListViewColumnPopulationType.FormattedString)
        DataSettings.FormatColumns.Add("{1}", ListViewColumnPopulationType.FormattedString)

        '-- Format strings for special values
        If AllMessages Then
            ' This is the Language column. It and the Function column below are filled in
            ' lstMessages_RowPopulating, not from a format string.
            DataSettings.FormatColumns.Add("N/A", ListViewColumnPopulationType.PopulatedThroughEvent)
        End If
        DataSettings.FormatColumns.Add("N/A", ListViewColumnPopulationType.PopulatedThroughEvent)

        DataSettings.FormatColumns.Add("{3}", ListViewColumnPopulationType.FormattedString)
        DataSettings.FormatColumns.Add("{5}", ListViewColumnPopulationType.FormattedString)

        '-- Set the bo method to execute
        If AllMessages = False Then
            ' The extra System.Int32 is the code page parameter set in lstMessages_ListPopulating.
            ' The parameter list here must match what that handler fills.
            DataSettings.MethodToExecute = "FillAll;System.Int32, MicroFour.StrataFrame.Messaging.MessageItemType, System.String, System.Int32"

        Else
            DataSettings.MethodToExecute = "FillAll;System.Int32, MicroFour.StrataFrame.Messaging.MessageItemType, System.String"

        End If

        '-- Set value member
        DataSettings.ValueMember = "msg_pk"

        '-- Set the settings
        Me.lstMessages.PopulationDataSourceSettings = DataSettings

        Me.lstMessages.EndUpdate()

    End Sub

    ''' <summary>
    ''' Setup the grid to show all text strings
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormatDetails_TextString(ByVal AllTextStrings As Boolean)
        '-- Arrange the listview
        Dim DataSettings As ListViewPopulationSettings = New ListViewPopulationSettings

        Me.lstMessages.BeginUpdate()

        Me.lblFilter.Text = "Category:"

        Me.lstMessages.Columns.Clear()
        Me.lstMessages.Columns.Add("", 24, HorizontalAlignment.Left)
        Me.lstMessages.Columns.Add("Key", 150, HorizontalAlignment.Left)

        If AllTextStrings Then
            Me.lstMessages.Columns.Add("Language", 150, HorizontalAlignment.Left)
        End If

        Me.lstMessages.Columns.Add("Text", 300, HorizontalAlignment.Left)
        Me.lstMessages.Columns.Add("Category", 150, HorizontalAlignment.Left)
        Me.lstMessages.Columns.Add("Modified", 140, HorizontalAlignment.Left)

        '-- Set the bo type
        DataSettings.BusinessObjectType = "SFMessaging.MessageItemsBO"

        '-- Set the bo values
        DataSettings.DisplayFieldNames.AddRange(New String() {"msg_key", "msg_text", "msg_title", "msg_created", "msg_modified"})

        '-- First column gets the icon
        DataSettings.FormatColumns.Add("", ListViewColumnPopulationType.FormattedString)
        DataSettings.FormatColumns.Add("{0}", ListViewColumnPopulationType.FormattedString)

        '-- Format strings for special values
        If AllTextStrings Then
            DataSettings.FormatColumns.Add("N/A", ListViewColumnPopulationType.PopulatedThroughEvent)
        End If
        ' Here {1} is msg_text, {2} is msg_title shown as Category, and {4} is msg_modified.
        DataSettings.FormatColumns.Add("{1}", ListViewColumnPopulationType.FormattedString)
        DataSettings.FormatColumns.Add("{2}", ListViewColumnPopulationType.FormattedString)
        DataSettings.FormatColumns.Add("{4}", ListViewColumnPopulationType.FormattedString)

        '-- Set the bo method to execute
        If AllTextStrings = False Then
            DataSettings.MethodToExecute = "FillAll;System.Int32, MicroFour.StrataFrame.Messaging.MessageItemType, System.String, System.Int32"

        Else
            DataSettings.MethodToExecute = "FillAll;System.Int32, MicroFour.StrataFrame.Messaging.MessageItemType, System.String"

        End If

        '-- Set value member
        DataSettings.ValueMember = "msg_pk"

        '-- Set the settings
        Me.lstMessages.PopulationDataSourceSettings = DataSettings

        Me.lstMessages.EndUpdate()

    End Sub

    ''' <summary>
    ''' Update after new title selected
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cboTitleFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitleFilter.SelectedIndexChanged
        '-- Reload
        RequeryDetails()
    End Sub

    ''' <summary>
    ''' Add new entry
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmiAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiAdd.Click
        ShowItemEditor()
    End Sub

    ''' <summary>
    ''' Edit current items
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Duplicate event handler: cmiEdit_Click
    ''' </remarks>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Requires a selection. SetToolbarButtons enables this button only when one exists.
        ShowItemEditor(CType(Me.lstMessages.SelectedItems(0).Tag, Integer))

    End Sub

    ''' <summary>
    ''' Add new
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Duplicate event handler: cmiAdd_Click
    ''' </remarks>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        ShowItemEditor()

    End Sub

    ''' <summary>
    ''' Setup the column sorter
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstMessages_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstMessages.ColumnClick

        Select Case _CurrentDetailItem.ItemType
            Case tvMessageType.AllMessages, tvMessageType.MessagesByLanguage
                _LastMessageColumn = e.Column

            Case tvMessageType.AllTextStrings, tvMessageType.TextStringsByLanguage
                _LastTextStringColumn = e.Column

        End Select

        '-- Setup column sort
        _ListSorter.SetSort(SortOrder.Ascending, e.Column)
        Me.lstMessages.ListViewItemSorter = _ListSorter
        Me.lstMessages.Sort()

    End Sub

    ''' <summary>
    ''' Update the toolstrip
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstMessages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMessages.SelectedIndexChanged
        SetToolbarButtons()
    End Sub

    ''' <summary>
    ''' Update the data grid after requery
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lstMessages_AfterRequery() Handles lstMessages.AfterRequery
        SetToolbarButtons()

        '-- setup column sort lister
        Select Case _CurrentDetailItem.ItemType
            Case tvMessageType.AllMessages, tvMessageType.MessagesByLanguage
                ' Column counts differ between views: 7 for all messages, 6 by language, 5 or 6
                ' for text strings. A remembered column past the end falls back to the default.
                ' For example, column 6 with only 6 columns (0 to 5) resets to 2.
                If _LastMessageColumn > Me.lstMessages.Columns.Count - 1 Then
                    _LastMessageColumn = 2
                End If
                ' The sorter is rebuilt after every requery and is always ascending, so the sort
                ' direction is not kept.
                _ListSorter = New ListViewColumnSorter(SortOrder.Ascending, _LastMessageColumn)

            Case tvMessageType.AllTextStrings, tvMessageType.TextStringsByLanguage
                If _LastTextStringColumn > Me.lstMessages.Columns.Count - 1 Then
                    _LastTextStringColumn = 1
                End If
                _ListSorter = New ListViewColumnSorter(SortOrder.Ascending, _LastTextStringColumn)

        End Select
        Me.lstMessages.ListViewItemSorter = _ListSorter
        Me.lstMessages.Sort()

        '-- Update status bar
        SetStatusBarText()

    End Sub

    ''' <summary>
    ''' Set up the parameters
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstMessages_ListPopulating(ByVal e As ListPopulatingEventArgs) Handles lstMessages.ListPopulating

        '-- Set project pk
        e.Parameters(0).Value = _ProjectPK

        Select Case _CurrentDetailItem.ItemType
            Case tvMessageType.AllMessages, tvMessageType.MessagesByLanguage
                e.Parameters(1).Value = MessageItemType.Message

            Case tvMessageType.AllTextStrings, tvMessageType.TextStringsByLanguage
                e.Parameters(1).Value = MessageItemType.Text

        End Select

        '-- Title filter
        If Me.cboTitleFilter.Text.Equals("<ALL>", StringComparison.OrdinalIgnoreCase) Then
            e.Parameters(2).Value = ""

        Else
            e.Parameters(2).Value = Me.cboTitleFilter.Text

        End If

        ' Only the by-language views use the four-parameter FillAll, so only they have a fourth
        ' parameter to fill.
        If _CurrentDetailItem.ItemType = tvMessageType.MessagesByLanguage OrElse _CurrentDetailItem.ItemType = tvMessageType.TextStringsByLanguage Then
            ' Zero is set first so a failing GetCurrentCodePage still leaves a value in the fourth
            ' parameter. The exception is swallowed.
            e.Parameters(3).Value = 0
            Try
                e.Parameters(3).Value = GetCurrentCodePage()
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Update the listview images
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstMessages_RowPopulating(ByVal e As RowPopulatingEventArgs) Handles lstMessages.RowPopulating

        Select Case _CurrentDetailItem.ItemType
            ' These column indexes follow the order in FormatDetails_Message and
            ' FormatDetails_TextString. In All Messages, 3 is Language and 4 is Function. By
            ' language, Function moves to 3. In All Text Strings, Language is 2.
            Case tvMessageType.AllMessages
                e.ImageKey = "message.png"
                With CType(e.BusinessObject, MessageItemsBO)
                    e.Values.ItemByColumnIndex(3).DisplayValue = MessagingBasics.GetLanguageDisplayName(.msg_language)
                    ' msg_function is displayed as the MessageFunction enum name.
                    e.Values.ItemByColumnIndex(4).DisplayValue = CType(.msg_function, MessageFunction).ToString
                End With

            Case tvMessageType.MessagesByLanguage
                e.ImageKey = "message.png"
                With CType(e.BusinessObject, MessageItemsBO)
                    e.Values.ItemByColumnIndex(3).DisplayValue = CType(.msg_function, MessageFunction).ToString
                End With

            Case tvMessageType.AllTextStrings
                e.ImageKey = "text.png"
                With CType(e.BusinessObject, MessageItemsBO)
                    e.Values.ItemByColumnIndex(2).DisplayValue = MessagingBasics.GetLanguageDisplayName(.msg_language)
                End With

            Case tvMessageType.TextStringsByLanguage
                e.ImageKey = "text.png"

        End Select

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        DeleteSelectedMessage()
    End Sub

    ''' <summary>
    ''' Setup toolStrip
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MessageEditorDialog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Copy state is held in MessageEditorBasics, not in this form, so paste buttons are
        ' refreshed whenever the form becomes active.
        SetToolbarButtons()
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        CopyMessage()
    End Sub

    Private Sub cmdPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPaste.Click
        PasteMessage()
    End Sub

    Private Sub cmiEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiEdit.Click
        ShowItemEditor(CType(Me.lstMessages.SelectedItems(0).Tag, Integer))
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiDelete.Click
        DeleteSelectedMessage()
    End Sub

    Private Sub cmiCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiCopy.Click
        CopyMessage()
    End Sub

    Private Sub cmiPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiPaste.Click
        PasteMessage()
    End Sub

    Private Sub lstMessages_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMessages.DoubleClick
        ' Double-clicking empty space leaves nothing selected, so this guard is needed.
        If Me.lstMessages.SelectedItems.Count > 0 Then
            ShowItemEditor(CType(Me.lstMessages.SelectedItems(0).Tag, Integer))
        End If
    End Sub

    Private Sub cmdPackage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPackage.Click
        ' Packages using the current code page. Under an All node that is the first base language.
        MessageEditorBasics.GenerateXMLDocuments(_ProjectPK, MessagingBasics.GetLanguageDisplayName(GetCurrentCodePage), GetCurrentCodePage, False)
    End Sub

    Private Sub cmdProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProperties.Click
        '-- Init locals
        Dim dlg As New ProjectNewDialog(_IsRepository, _ProjectPK)

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.MessageProjects.FillByPrimaryKey(_ProjectPK)
            Me.MessageLanguages.FillByParentPrimaryKey(_ProjectPK)
            ' Languages may have changed, so the tree is rebuilt. The grid is reformatted only if
            ' the selected node's type differs from the last one shown.
            LoadTreeView()

        End If

        '-- Dispose
        dlg.Close()
        dlg.Dispose()
   
    End Sub

    Private Sub cmiCopyKeyName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiCopyKeyName.Click
        '-- Retrieve the message
        Me.MessageItems.FillByPrimaryKey(Me.lstMessages.SelectedItems(0).Tag)
        ' Clipboard.SetText throws ArgumentNullException for a null or empty key.
        System.Windows.Forms.Clipboard.SetText(Me.MessageItems.msg_key)
    End Sub

    ''' <summary>
    ''' Setup tree view
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadTreeView()

        '-- Begin update
        Me.tvType.BeginUpdate()
        Me.tvType.Nodes.Clear()

        '-- Add messages
        CreateMessageNode()

        '-- Add text strings
        CreateTextStringNode()

        '-- Select the first node
        Me.tvType.SelectedNode = Me.tvType.Nodes.Item(0)

        '-- End update
        Me.tvType.EndUpdate()

    End Sub

    ''' <summary>
    ''' Setup the message node and languages
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateMessageNode()
        '-- Init locals
        Dim tv As New TreeNode("Messages")
        Dim tvData As New tvMessageItem

        '-- Set icons
        tv.ImageKey = "Message.png"
        tv.SelectedImageKey = "Message.png"

        '-- Set the item type

        '-- Setup tvMessageItem
        tvData.ItemType = tvMessageType.AllMessages
        ' Zero is a placeholder. GetCurrentCodePage never reads CodePage for the All item types.
        tvData.CodePage = 0
        ' Tag must end up holding a tvMessageItem, because tvType_AfterSelect converts it to that
        ' structure directly.
        tv.Tag = tvData

        '-- Add languages
        LoadLanguages(tv, tvMessageType.MessagesByLanguage)

        '-- Add node to the main tree
        Me.tvType.Nodes.Add(tv)
        tv.ExpandAll()

    End Sub

    ''' <summary>
    ''' Setup the text string node and languages
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateTextStringNode()
        '-- Init locals
        Dim tv As New TreeNode("Text Values")
        Dim tvData As New tvMessageItem

        '-- Set icons
        tv.ImageKey = "text.png"
        tv.SelectedImageKey = "text.png"

        '-- Set the item type

        '-- Setup tvMessageItem
        tvData.ItemType = tvMessageType.AllTextStrings
        tvData.CodePage = 0
        tv.Tag = tvData

        '-- Add languages
        LoadLanguages(tv, tvMessageType.TextStringsByLanguage)

        '-- Add node to the main tree
        Me.tvType.Nodes.Add(tv)
        tv.ExpandAll()

    End Sub

    ''' <summary>
    ''' Add the language nodes to a parent node
    ''' </summary>
    ''' <param name="ParentNode"></param>
    ''' <remarks></remarks>
    Private Sub LoadLanguages(ByVal ParentNode As TreeNode, ByVal ItemType As tvMessageType)
        '-- Init locals
        Dim tv As TreeNode

        '-- Add languages as child nodes
        If Me.MessageLanguages.MoveFirst Then
            Do
                Dim tvData As tvMessageItem
                Dim tvName As String = MessagingBasics.GetLanguageDisplayName(Me.MessageLanguages.lng_codepage)
                Dim iconkey As String

                tv = New TreeNode(tvName)
                ' Base languages get the check-mark icon.
                If Me.MessageLanguages.lng_baselanguage Then
                    iconkey = "environment_ok.png"

                Else
                    iconkey = "environment.png"

                End If
                tv.ImageKey = iconkey
                tv.SelectedImageKey = iconkey

                '-- Set the tag
                tvData = New tvMessageItem
                tvData.CodePage = Me.MessageLanguages.lng_codepage
                tvData.ItemType = ItemType
                tv.Tag = tvData

                '-- Add to the parent node
                ParentNode.Nodes.Add(tv)

            Loop While Me.MessageLanguages.MoveNext
        End If

    End Sub

    ''' <summary>
    ''' User selected a node.  Requery the details.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tvType_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvType.AfterSelect

        '-- Set item type
        _CurrentDetailItem = e.Node.Tag

        RequeryDetails()

    End Sub

    Private Sub MessageEditorDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
    End Sub

End Class
