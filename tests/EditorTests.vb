Imports System.Windows.Forms
Imports Button = System.Windows.Forms.Button
Imports ListView = System.Windows.Forms.ListView

''' <summary>The jobs of the project editor (MessageEditor), opened as MessageMain opens it.</summary>
Public Class EditorTests
    Inherits DatabaseTests

    ''' <summary>A project in English and German with messages and text values in both.</summary>
    Private Shared Function SampleProject() As Integer
        ' The project is saved with English (1033) listed first, so Fixtures makes it the base
        ' language, and German (1031) second. The items below are spread unevenly on purpose:
        ' Saved exists in both languages, while Deleted exists only in English. The later copy,
        ' move and duplicate-key tests depend on that gap.
        Dim projectPk = NewProject(False, 1033, 1031)
        ' Messages are grouped in the tree by category, so both English messages land under one
        ' "Errors (2)" node. The label shows the event id before the key, as in "501 - Saved".
        NewItem(projectPk, "Saved", 1033, 501, MessageItemType.Message, category:="Errors")
        NewItem(projectPk, "Deleted", 1033, 502, MessageItemType.Message, category:="Errors")
        ' The German Saved reuses event 501. Nothing in this setup stops two languages from
        ' sharing a key and an event id.
        NewItem(projectPk, "Saved", 1031, 501, MessageItemType.Message, category:="Errors")
        ' These use NewItem's defaults: type Text, event 0 and title "Title". That places them
        ' under a "Title (1)" node for each language in the Text Values branch.
        NewItem(projectPk, "Caption", 1033, text:="Caption text")
        NewItem(projectPk, "Caption", 1031, text:="Beschriftung")
        Return projectPk
    End Function

    ''' <summary>Opens the project through Open Project and waits until its tree is loaded.</summary>
    Private Shared Function OpenEditor(ByVal main As MessageMain, ByVal projectPk As Integer) As MessageEditor
        ' The handler is registered before the link is clicked so that it is in place when the
        ' dialog appears. It picks the row whose Tag holds this project's key, so other projects
        ' in the shared database are never opened.
        WhenOpens(Of ProjectOpenDialog)(Sub(dialog)
                                            Find(Of ListView)(dialog, "lstProjects").Items.Cast(Of ListViewItem)().First(Function(i) CInt(i.Tag) = projectPk).Selected = True
                                            Click(dialog, "Open")
                                        End Sub)
        ' The project is opened through the main window's action link, as a user would open it,
        ' rather than by building the editor directly.
        Dim links = Find(Of ThemedLinkMenu)(main, "tlmActions")
        links.PerformClick(links.ItemCollection("OpenProject"))
        ' Single fails if opening produced no editor for this key or more than one.
        Dim editor = main.MdiChildren.OfType(Of MessageEditor)().Single(Function(f) f.ProjectPk = projectPk)
        ' Tree lookups made before the load ends would find missing nodes. PageNotSelected
        ' becoming visible is the signal used here that loading is done.
        WaitUntil(Function() editor.PageNotSelected.Visible)
        Return editor
    End Function

    ''' <summary>
    ''' Node walks the tree one level per path element, matching the node text exactly. First throws
    ''' when a segment is absent, so a stale path fails at the lookup. Category labels carry a
    ''' count, so a path must follow each change: after one item leaves "Errors (2)", the path
    ''' becomes "Errors (1)". An empty path returns Nothing.
    ''' </summary>
    Private Shared Function Node(ByVal editor As MessageEditor, ByVal ParamArray path As String()) As TreeNode
        Dim nodes = editor.tvMessages.Nodes
        Dim found As TreeNode = Nothing
        For Each part In path
            found = nodes.Cast(Of TreeNode)().First(Function(n) n.Text = part)
            nodes = found.Nodes
        Next
        Return found
    End Function

    ''' <summary>
    ''' Labels come back in display order, so the assertions built on Texts check the order of the
    ''' nodes as well as their names.
    ''' </summary>
    Private Shared Function Texts(ByVal nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>
    ''' Every test gets a fresh main window on the UI thread. The body runs inside OnUiThread, so
    ''' all form access must happen within it.
    ''' </summary>
    Private Shared Sub OnEditor(ByVal projectPk As Integer, ByVal body As Action(Of MessageEditor))
        OnUiThread(Sub()
                       Dim main As New MessageMain()
                       main.Show()
                       body(OpenEditor(main, projectPk))
                   End Sub)
    End Sub

    <Fact>
    Public Sub LoadShowsTheTreeCountersAndLanguages()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                ' The three root nodes appear in this fixed order.
                                Assert.Equal({"Project Settings", "Messages", "Text Values"}, Texts(editor.tvMessages.Nodes))
                                ' German is listed before English, which is neither alphabetical
                                ' order nor base language first.
                                Assert.Equal({"German (Germany)", "English (United States)"}, Texts(Node(editor, "Messages").Nodes))
                                ' Inside a category, items are labelled "event - key" and appear
                                ' in event order, 501 before 502.
                                Assert.Equal({"501 - Saved", "502 - Deleted"}, Texts(Node(editor, "Messages", "English (United States)", "Errors (2)").Nodes))
                                Assert.Equal({"Caption"}, Texts(Node(editor, "Text Values", "German (Germany)", "Title (1)").Nodes))
                                ' The counter strip's values are compared in the order of
                                ' tdCount's items.
                                Assert.Equal({"2", "3", "1", "2", "3", "5"}, editor.tdCount.Items.Select(Function(i) i.Value).ToArray())
                                ' The language combo holds one entry per project language, two
                                ' here.
                                Assert.Equal(2, editor.cboLanguage.Items.Count)
                            End Sub)
    End Sub

    ''' <summary>Picks the entry with this text from the drop-down list, as a user's pick does.</summary>
    Private Shared Sub PickItem(ByVal combo As System.Windows.Forms.ComboBox, ByVal text As String)
        ' FindStringExact returns -1 when no entry matches. The assert turns that into a readable
        ' failure. Setting SelectedIndex raises the same change events as a user's pick, which
        ' setting Text would not do.
        Dim index = combo.FindStringExact(text)
        Assert.True(index >= 0, text & " is not in the list")
        combo.SelectedIndex = index
    End Sub

    ''' <summary>
    ''' This test also relies on Label6 following the form's scaled font height.
    ''' </summary>
    <Fact>
    Public Sub MessageIsEditedSavedUndoneAndADuplicateKeyIsRefused()
        Dim projectPk = SampleProject()
        ' This adds a third English message with another category and title, so that both combos
        ' have a second entry to pick.
        NewItem(projectPk, "Other", 1033, 503, MessageItemType.Message, category:="Warnings", title:="Second Title")
        OnEditor(projectPk, Sub(editor)
                                ' Selecting a message node switches to the item editor page and
                                ' binds the node's row to the fields.
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (2)", "501 - Saved")
                                Assert.True(editor.PageItemEditor.Visible)
                                Assert.Equal(CInt(editor.CurrentAutoScaleDimensions.Height), editor.Label6.Height)
                                Assert.Equal("Saved", editor.txtKey.Text)
                                Assert.Equal(501D, editor.txtEventID.Value)
                                Assert.Equal("Errors", editor.cboCategory.Text)
                                Assert.Equal(1033, editor.cboLanguage.SelectedValue)
                                ' Editing the key marks the item dirty and shows Save. Undo then
                                ' restores the stored key and ends the pending change.
                                editor.txtKey.Text = "Renamed"
                                Assert.True(editor.Item_Save.Visible)
                                editor.Item_Undo.PerformClick()
                                Assert.Equal("Saved", editor.txtKey.Text)
                                ' English already has the key Deleted, so this save is refused.
                                ' Save stays visible and the typed key is kept.
                                editor.txtKey.Text = "Deleted"
                                editor.Item_Save.PerformClick()
                                Assert.True(editor.Item_Save.Visible)
                                Assert.Equal("Deleted", editor.txtKey.Text)
                                ' A unique key saves. Changing the category and title afterwards
                                ' makes the item dirty again, which shows Save once more.
                                editor.txtKey.Text = "Kept"
                                editor.Item_Save.PerformClick()
                                PickItem(editor.cboCategory, "Warnings")
                                PickItem(editor.cboTitle, "Second Title")
                                Assert.True(editor.Item_Save.Visible)
                                editor.Item_Save.PerformClick()
                                ' A successful save hides Save, and the tree is rebuilt. "Errors
                                ' (2)" drops to "(1)" and "Warnings" grows to two items, sorted
                                ' 501 before 503.
                                Assert.False(editor.Item_Save.Visible)
                                Assert.Equal({"502 - Deleted"}, Texts(Node(editor, "Messages", "English (United States)", "Errors (1)").Nodes))
                                Assert.Equal({"501 - Kept", "503 - Other"}, Texts(Node(editor, "Messages", "English (United States)", "Warnings (2)").Nodes))
                                ' Changing the language of English Deleted to German and saving
                                ' moves it. German Errors then holds 501 and 502, and the German
                                ' 501 still reads Saved, because the earlier key change applied
                                ' only to the English row.
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (1)", "502 - Deleted")
                                PickItem(editor.cboLanguage, "German (Germany)")
                                editor.Item_Save.PerformClick()
                                Assert.Equal({"501 - Saved", "502 - Deleted"}, Texts(Node(editor, "Messages", "German (Germany)", "Errors (2)").Nodes))
                            End Sub)
        ' The database is read after the editor's work is done, to prove that the key, category
        ' and title reached the table and not only the form.
        Using items As New MessageItemsBO
            items.FillAll(projectPk, MessageItemType.Message, 1033)
            Assert.True(items.Seek("msg_key='Kept' AND msg_Category='Warnings' AND msg_title='Second Title'"))
        End Using
    End Sub

    ''' <summary>
    ''' This checks whether any open InfoBox has this caption. It does not close the box.
    ''' </summary>
    Private Shared Function InfoBoxShown(ByVal title As String) As Boolean
        Return Application.OpenForms.OfType(Of InfoBox)().Any(Function(b) b.Text = title)
    End Function

    ''' <summary>
    ''' Each item of every type and language becomes "key/language", for example "Caption/1031". The
    ''' list is sorted, so assertions do not depend on row order.
    ''' </summary>
    Private Shared Function ItemKeys(ByVal projectPk As Integer) As String()
        Using items As New MessageItemsBO
            items.FillAll(projectPk)
            Return items.CurrentDataTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("msg_key")) & "/" & CStr(r("msg_language"))).OrderBy(Function(k) k).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub TextValueIsEditedAndSaved()
        Dim projectPk = SampleProject()
        ' The English text "Other" gives the value-category combo a "Labels" entry to move Caption
        ' into.
        NewItem(projectPk, "Other", 1033, title:="Labels")
        OnEditor(projectPk, Sub(editor)
                                ' Text values are grouped by title, shown as the category node
                                ' "Title (1)".
                                editor.tvMessages.SelectedNode = Node(editor, "Text Values", "English (United States)", "Title (1)", "Caption")
                                Assert.True(editor.PageTextValue.Visible)
                                Assert.Equal("Caption", editor.Textbox1.Text)
                                Assert.Equal("Caption text", editor.txtData.Text)
                                Assert.Equal("Title", editor.cboTextValueCategory.Text)
                                Assert.True(editor.txtData.Enabled)
                                editor.txtData.Text = "New caption"
                                ' Moving Caption to Labels and saving produces "Labels (2)", with
                                ' Caption sorted before Other by key.
                                PickItem(editor.cboTextValueCategory, "Labels")
                                editor.Item_Save.PerformClick()
                                Assert.Equal({"Caption", "Other"}, Texts(Node(editor, "Text Values", "English (United States)", "Labels (2)").Nodes))
                            End Sub)
        ' Both the new text and the new title must be saved to the stored row.
        Using items As New MessageItemsBO
            items.FillAll(projectPk, MessageItemType.Text, 1033)
            Assert.True(items.Seek("msg_key='Caption' AND msg_title='Labels'"))
            Assert.Equal("New caption", items.msg_text)
        End Using
    End Sub

    <Fact>
    Public Sub ProjectSettingsPageSavesAndAnAddedLanguageJoinsTheTreeAndTheLists()
        Dim projectPk = SampleProject()
        ' A unique title ensures that the database check at the end cannot match a row left by
        ' another run.
        Dim title = UniqueName("Settings")
        ' Checks made inside the dialog handlers are collected here and asserted after OnEditor
        ' returns.
        Dim editable As New List(Of Boolean)
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Project Settings")
                                Assert.True(editor.PageProjectSettings.Visible)
                                Dim settings = editor.ProjectSettingsControl1
                                Assert.Equal(2, settings.lstLanguages.Items.Count)
                                settings.txtName.Text = title
                                ' In add mode the language dialog must allow choosing the language
                                ' and typing. It then adds French (1036).
                                WhenOpens(Of ProjectLanguageDialog)(Sub(child)
                                                                        editable.Add(child.cboLanguage.Enabled AndAlso Not child.Textbox1.ReadOnly)
                                                                        child.cboLanguage.SelectedValue = 1036
                                                                        Click(child, "OK")
                                                                    End Sub)
                                ' Adding a language marks the project dirty, so Save appears.
                                settings.cmdAdd.PerformClick()
                                Assert.True(editor.Item_Save.Visible)
                                ' After the save, French joins the Messages branch and the
                                ' language combo, making three entries.
                                editor.Item_Save.PerformClick()
                                Assert.Contains("French (France)", Texts(Node(editor, "Messages").Nodes))
                                Assert.Equal(3, editor.cboLanguage.Items.Count)
                                ' The French row is found by its second column, which holds the
                                ' language name.
                                settings.lstLanguages.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text.StartsWith("French")).Selected = True
                                ' Edit must open the dialog on the selected language, 1036. Cancel
                                ' changes nothing.
                                WhenOpens(Of ProjectLanguageDialog)(Sub(child)
                                                                        editable.Add(CInt(child.cboLanguage.SelectedValue) = 1036)
                                                                        Click(child, "Cancel")
                                                                    End Sub)
                                settings.cmdEdit.PerformClick()
                                ' Undo restores the title saved before, not the typed "Not kept",
                                ' and clears the dirty state.
                                settings.txtName.Text = "Not kept"
                                editor.Item_Undo.PerformClick()
                                Assert.Equal(title, settings.txtName.Text)
                                Assert.False(editor.Item_Save.Visible)
                            End Sub)
        ' Two entries prove that both dialogs opened. If either handler never ran, the list is
        ' shorter and this fails.
        Assert.Equal({True, True}, editable)
        Assert.Equal(title, New MessageProjectsBO().GetDataTable("SELECT prj_title FROM MessageProjects WHERE prj_pk = " & projectPk).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub GenerateGivesTheNextEventIdAndTestShowsTheMessageWithTestValues()
        Dim projectPk = SampleProject()
        ' The highest event id is put in German only, to show that Generate looks past the current
        ' language.
        NewItem(projectPk, "Highest", 1031, 8800000, MessageItemType.Message)
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (2)", "502 - Deleted")
                                ' Generate gives the highest event in the project plus one:
                                ' 8800000 + 1 = 8800001, even though the selected item is English.
                                editor.cmdGenerate.PerformClick()
                                Assert.Equal(8800001D, editor.txtEventID.Value)
                                ' The placeholders are {0} and {50}, to show how the test fills
                                ' them with numbers and with characters.
                                editor.txtMessage.Text = "Value {0} and {50}"
                                Dim shown = ""
                                ' The handler reads the message box's rich text and closes the
                                ' box. It is registered before the click that opens the box.
                                WhenWindowOpens("Title", Sub(box)
                                                             shown = Descendants(box).OfType(Of RichTextBox)().Single().Text
                                                             Click(box, "OK")
                                                         End Sub)
                                editor.cmi_Test_Numeric.PerformClick()
                                ' The numeric test fills {n} with 1000 + n: {0} becomes 1000 and
                                ' {50} becomes 1050.
                                Assert.Equal("Value 1000 and 1050", shown.Trim())
                                WhenWindowOpens("Title", Sub(box)
                                                             shown = Descendants(box).OfType(Of RichTextBox)().Single().Text
                                                             Click(box, "OK")
                                                         End Sub)
                                editor.cmi_Test_Character.PerformClick()
                                ' The character test fills {n} with "TestValue" followed by n.
                                Assert.Equal("Value TestValue0 and TestValue50", shown.Trim())
                            End Sub)
    End Sub

    <Fact>
    Public Sub NewEntryDuplicateAndDeleteChangeTheItems()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                ' Add on the German Text Values node creates a "New_Key_…" item in
                                ' German and selects it.
                                editor.tvMessages.SelectedNode = Node(editor, "Text Values", "German (Germany)")
                                editor.cmiAdd.PerformClick()
                                Dim added = editor.tvMessages.SelectedNode.Text
                                Assert.StartsWith("New_Key_", added)
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (2)", "501 - Saved")
                                ' Copy makes a "Saved_…" key in the same language and category.
                                ' That raises Errors to (3), so the next path uses "Errors (3)".
                                editor.cmiCopy.PerformClick()
                                Assert.StartsWith("501 - Saved_", editor.tvMessages.SelectedNode.Text)
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (3)", "502 - Deleted")
                                ' Delete removes 502, and the count returns to (2).
                                editor.cmiDelete.PerformClick()
                                Assert.DoesNotContain("502 - Deleted", Texts(Node(editor, "Messages", "English (United States)", "Errors (2)").Nodes))
                            End Sub)
        ' The database must show all three changes: English Deleted gone, a new German key, and
        ' the copy in English.
        Dim keys = ItemKeys(projectPk)
        Assert.DoesNotContain("Deleted/1033", keys)
        Assert.Contains(keys, Function(k) k.StartsWith("New_Key_") AndAlso k.EndsWith("/1031"))
        Assert.Contains(keys, Function(k) k.StartsWith("Saved_") AndAlso k.EndsWith("/1033"))
    End Sub

    ''' <summary>
    ''' Rename starts label editing from the menu. It then calls TreeView's protected
    ''' OnAfterLabelEdit by reflection with the new label, which raises AfterLabelEdit as if the
    ''' user had committed the typed text, without typing into the native edit box.
    ''' </summary>
    Private Shared Sub Rename(ByVal editor As MessageEditor, ByVal node As TreeNode, ByVal label As String)
        editor.tvMessages.SelectedNode = node
        editor.cmiRename.PerformClick()
        GetType(TreeView).GetMethod("OnAfterLabelEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(editor.tvMessages, {New NodeLabelEditEventArgs(node, label)})
    End Sub

    <Fact>
    Public Sub RenameChangesTheKeyInEveryLanguageAndTheCategoryOfItsItems()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                ' English already has the key Deleted, so this rename breaks a
                                ' rule and an InfoBox reports it.
                                Rename(editor, Node(editor, "Messages", "English (United States)", "Errors (2)", "501 - Saved"), "Deleted")
                                Assert.True(InfoBoxShown("Broken Rules Exist"))
                                ' Undo drops the refused change before the next rename.
                                editor.MessageItems.Undo()
                                ' Renaming the key changes it in both languages, as the final keys
                                ' show: "Stored/1031" and "Stored/1033".
                                Rename(editor, Node(editor, "Messages", "English (United States)", "Errors (2)", "501 - Saved"), "Stored")
                                ' Renaming a category node changes the category of every item
                                ' under it, so "Errors (2)" becomes "Failures (2)".
                                Rename(editor, Node(editor, "Messages", "English (United States)", "Errors (2)"), "Failures")
                                Assert.Equal({"501 - Stored", "502 - Deleted"}, Texts(Node(editor, "Messages", "English (United States)", "Failures (2)").Nodes))
                            End Sub)
        ' Deleted remains English only, and Caption is untouched in both languages.
        Assert.Equal({"Caption/1031", "Caption/1033", "Deleted/1033", "Stored/1031", "Stored/1033"}, ItemKeys(projectPk))
    End Sub

    ''' <summary>
    ''' The tree's context menu is shown once and closed, so its submenus are reached through the
    ''' same opening as a right-click before an item is clicked.
    ''' </summary>
    Private Shared Sub OpenTreeMenu(ByVal editor As MessageEditor)
        editor.cmTree.Show(editor.tvMessages, Point.Empty)
        editor.cmTree.Close()
    End Sub

    ''' <summary>
    ''' This returns the first submenu item whose text contains the fragment, so "German" matches
    ''' "German (Germany)". It throws if none matches.
    ''' </summary>
    Private Shared Function MenuItem(ByVal menu As ToolStripMenuItem, ByVal text As String) As ToolStripMenuItem
        Return menu.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text.Contains(text))
    End Function

    <Fact>
    Public Sub CopyToLanguageAndCopyAllMissingKeysFillTheOtherLanguage()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                ' Deleted exists only in English, so copying it gives German a
                                ' second item in Errors.
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (2)", "502 - Deleted")
                                OpenTreeMenu(editor)
                                MenuItem(editor.cmiCopyToLanguage, "German").PerformClick()
                                Assert.True(InfoBoxShown("Item Copied to German (Germany)"))
                                Assert.Contains("502 - Deleted", Texts(Node(editor, "Messages", "German (Germany)", "Errors (2)").Nodes))
                                ' Lonely is written straight to the database as an English text
                                ' value. The editor sees it only after Reload.
                                NewItem(projectPk, "Lonely", 1033)
                                editor.cmdReload.PerformClick()
                                editor.tvMessages.SelectedNode = Node(editor, "Text Values", "English (United States)")
                                OpenTreeMenu(editor)
                                ' German already has Caption, and Deleted was just copied, so
                                ' Lonely is the only English key that German lacks. The count
                                ' shown is 1.
                                MenuItem(editor.cmiCopyAllMissingToLanguage, "German").PerformClick()
                                Assert.True(InfoBoxShown("1 items Copied to German (Germany)"))
                                ' A second run finds nothing to copy and says so.
                                OpenTreeMenu(editor)
                                MenuItem(editor.cmiCopyAllMissingToLanguage, "German").PerformClick()
                                Assert.True(InfoBoxShown("No Missing Keys for German (Germany)"))
                            End Sub)
        Assert.Contains("Deleted/1031", ItemKeys(projectPk))
        Assert.Contains("Lonely/1031", ItemKeys(projectPk))
    End Sub

    <Fact>
    Public Sub CopyKeyNamePutsTheKeyOnTheClipboard()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Text Values", "German (Germany)", "Title (1)", "Caption")
                                ' The node label here is only the key, so the clipboard gets
                                ' "Caption".
                                editor.cmiCopyKeyName.PerformClick()
                                Assert.Equal("Caption", Clipboard.GetText())
                            End Sub)
    End Sub

    <Fact>
    Public Sub MoveToProjectMovesTheItemAndAddsItsLanguageToTheTarget()
        Dim projectPk = SampleProject()
        ' The target project has French only, so the German item's language is absent there.
        Dim targetPk = NewProject(False, 1036)
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "German (Germany)", "Errors (1)", "501 - Saved")
                                ' The target is chosen by its key in the selection dialog's combo.
                                WhenOpens(Of ProjectSelectionDialog)(Sub(dialog)
                                                                         dialog.cboProject.SelectedValue = targetPk
                                                                         Click(dialog, "OK")
                                                                     End Sub)
                                editor.cmiMoveToProject.PerformClick()
                                ' The moved item leaves the source. Its German node stays, but it
                                ' is empty.
                                Assert.Empty(Node(editor, "Messages", "German (Germany)").Nodes)
                            End Sub)
        ' The target then holds exactly this item, still German.
        Assert.Equal({"Saved/1031"}, ItemKeys(targetPk))
        ' Moving also adds German to the target's languages.
        Using languages As New MessageLanguagesBO
            languages.FillByParentPrimaryKey(targetPk)
            Assert.True(languages.Seek("lng_codepage=1031"))
        End Using
    End Sub

    <Fact>
    Public Sub SearchFindsItemsGoesToThemAndRemembersItsOptions()
        Dim projectPk = SampleProject()
        ' The program's registry key is prepared before the editor opens.
        Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\MicroFour\Messaging")
            key.SetValue("Language", 0)
        End Using
        OnEditor(projectPk, Sub(editor)
                                ' Checking the search button shows the search area, which must
                                ' have a real width.
                                editor.cmdSearchArea.Checked = True
                                Assert.True(editor.txtSearchText.Width > 0)
                                ' "capt" finds two results, one for each Caption item in its
                                ' language. That match needs case to be ignored.
                                editor.txtSearchText.Text = "capt"
                                editor.cmdFind.PerformClick()
                                Assert.Equal(2, editor.lstSearchResults.Items.Count)
                                ' "_" matches nothing, which shows it is searched as a literal
                                ' character rather than as a wildcard.
                                editor.txtSearchText.Text = "_"
                                editor.cmdFind.PerformClick()
                                Assert.Equal(0, editor.lstSearchResults.Items.Count)
                                editor.txtSearchText.Text = "capt"
                                ' With both text areas and key names unchecked, nothing is
                                ' searched at all.
                                editor.mi_Search_TextAreas.Checked = False
                                editor.mi_Search_KeyNames.Checked = False
                                editor.cmdFind.PerformClick()
                                Assert.Equal(0, editor.lstSearchResults.Items.Count)
                                editor.mi_Search_KeyNames.Checked = True
                                editor.cmdFind.PerformClick()
                                ' A double-click is raised through Control's protected
                                ' OnDoubleClick. It makes the tree select the found item.
                                editor.lstSearchResults.Items(0).Selected = True
                                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(editor.lstSearchResults, {EventArgs.Empty})
                                Assert.Equal("Caption", editor.tvMessages.SelectedNode.Text)
                                ' Closing the editor stores the search options as strings, which
                                ' the registry check below reads.
                                editor.cmdClose.PerformClick()
                            End Sub)
        Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\MicroFour\Messaging")
            Assert.Equal("True", key.GetValue("ViewSearch"))
            Assert.Equal("False", key.GetValue("SearchTextAreas"))
        End Using
    End Sub

    <Fact>
    Public Sub GenerateXmlWritesTheFilesReloadAndCloseAndAGoneFolderIsReported()
        Dim projectPk = SampleProject()
        ' The output folder is the one NewFolder made for this project.
        Dim folder = New MessageProjectsBO().GetDataTable("SELECT prj_outputpath FROM MessageProjects WHERE prj_pk = " & projectPk).Rows(0)(0).ToString()
        Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\MicroFour\Messaging")
            key.SetValue("Language", 1031)
        End Using
        ' The main window is built here, rather than through OnEditor, because the test closes the
        ' editor and then inspects main.
        OnUiThread(Sub()
                       Dim main As New MessageMain()
                       main.Show()
                       Dim editor = OpenEditor(main, projectPk)
                       ' The generation prompt is answered with "All Languages", so one file is
                       ' written per language.
                       WhenWindowOpens("Generate Localization XML Documents", Sub(box) Click(box, "All Languages"))
                       editor.cmdPackage.PerformClick()
                       Assert.True(InfoBoxShown("XML Generation Successful"))
                       Dim english As New DataSet()
                       english.ReadXml(Path.Combine(folder, "Messages_1033.XML"))
                       ' The English file holds every English key, of both types, sorted for the
                       ' comparison.
                       Assert.Equal({"Caption", "Deleted", "Saved"}, english.Tables("Messages").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("msg_key"))).OrderBy(Function(k) k).ToArray())
                       Assert.True(File.Exists(Path.Combine(folder, "Messages_1031.XML")))
                       Dim languages As New DataSet()
                       ' The languages file has one row for each of the project's two languages.
                       languages.ReadXml(Path.Combine(folder, "Message_Languages.xml"))
                       Assert.Equal(2, languages.Tables(0).Rows.Count)
                       ' Once the folder is gone, the next generation must report an invalid
                       ' output path. Calling GenerateXMLDocuments directly must return False.
                       Directory.Delete(folder, True)
                       WhenWindowOpens("Generate Localization XML Documents", Sub(box) Click(box, "All Languages"))
                       editor.cmdPackage.PerformClick()
                       Assert.True(InfoBoxShown("Invalid Output Path"))
                       Assert.False(MessageEditorBasics.GenerateXMLDocuments(projectPk, "English", 1033, True))
                       ' Reload picks up a row added behind the editor's back, so English text
                       ' values grow to "Title (2)".
                       NewItem(projectPk, "Reloaded", 1033)
                       editor.cmdReload.PerformClick()
                       Assert.Contains("Reloaded", Texts(Node(editor, "Text Values", "English (United States)", "Title (2)").Nodes))
                       ' Closing the editor leaves no MDI child and removes its open-profile link.
                       editor.cmdClose.PerformClick()
                       Assert.Empty(main.MdiChildren)
                       Assert.Empty(Find(Of ThemedLinkMenu)(main, "tlmOpenProfiles").ItemCollection)
                   End Sub)
        ' The Language value set before the test must still be 1031 after the editor closes.
        Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\MicroFour\Messaging")
            Assert.Equal("1031", key.GetValue("Language").ToString())
        End Using
    End Sub

End Class
