Imports System.Windows.Forms
Imports Button = System.Windows.Forms.Button
Imports ListView = System.Windows.Forms.ListView

''' <summary>The jobs of the project editor (MessageEditor), opened as MessageMain opens it.</summary>
Public Class EditorTests
    Inherits DatabaseTests

    ''' <summary>A project in English and German with messages and text values in both.</summary>
    Private Shared Function SampleProject() As Integer
        Dim projectPk = NewProject(False, 1033, 1031)
        NewItem(projectPk, "Saved", 1033, 501, MessageItemType.Message, category:="Errors")
        NewItem(projectPk, "Deleted", 1033, 502, MessageItemType.Message, category:="Errors")
        NewItem(projectPk, "Saved", 1031, 501, MessageItemType.Message, category:="Errors")
        NewItem(projectPk, "Caption", 1033, text:="Caption text")
        NewItem(projectPk, "Caption", 1031, text:="Beschriftung")
        Return projectPk
    End Function

    ''' <summary>Opens the project through Open Project and waits until its tree is loaded.</summary>
    Private Shared Function OpenEditor(ByVal main As MessageMain, ByVal projectPk As Integer) As MessageEditor
        WhenOpens(Of ProjectOpenDialog)(Sub(dialog)
                                            Find(Of ListView)(dialog, "lstProjects").Items.Cast(Of ListViewItem)().First(Function(i) CInt(i.Tag) = projectPk).Selected = True
                                            Click(dialog, "Open")
                                        End Sub)
        Dim links = Find(Of ThemedLinkMenu)(main, "tlmActions")
        links.PerformClick(links.ItemCollection("OpenProject"))
        Dim editor = main.MdiChildren.OfType(Of MessageEditor)().Single(Function(f) f.ProjectPk = projectPk)
        WaitUntil(Function() editor.PageNotSelected.Visible)
        Return editor
    End Function

    Private Shared Function Node(ByVal editor As MessageEditor, ByVal ParamArray path As String()) As TreeNode
        Dim nodes = editor.tvMessages.Nodes
        Dim found As TreeNode = Nothing
        For Each part In path
            found = nodes.Cast(Of TreeNode)().First(Function(n) n.Text = part)
            nodes = found.Nodes
        Next
        Return found
    End Function

    Private Shared Function Texts(ByVal nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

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
                                Assert.Equal({"Project Settings", "Messages", "Text Values"}, Texts(editor.tvMessages.Nodes))
                                Assert.Equal({"German (Germany)", "English (United States)"}, Texts(Node(editor, "Messages").Nodes))
                                Assert.Equal({"501 - Saved", "502 - Deleted"}, Texts(Node(editor, "Messages", "English (United States)", "Errors (2)").Nodes))
                                Assert.Equal({"Caption"}, Texts(Node(editor, "Text Values", "German (Germany)", "Title (1)").Nodes))
                                Assert.Equal({"2", "3", "1", "2", "3", "5"}, editor.tdCount.Items.Select(Function(i) i.Value).ToArray())
                                Assert.Equal(2, editor.cboLanguage.Items.Count)
                            End Sub)
    End Sub

    <Fact>
    Public Sub MessageIsEditedSavedUndoneAndADuplicateKeyIsRefused()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (2)", "501 - Saved")
                                Assert.True(editor.PageItemEditor.Visible, String.Join(",", editor.pmEditor.PageCollection.Select(Function(p) p.Name & "=" & p.Visible)) & " selected " & editor.tvMessages.SelectedNode.Text)
                                Assert.Equal("Saved", editor.txtKey.Text)
                                Assert.Equal(501D, editor.txtEventID.Value)
                                Assert.Equal("Errors", editor.cboCategory.Text)
                                Assert.Equal(1033, editor.cboLanguage.SelectedValue)
                                editor.txtKey.Text = "Renamed"
                                Assert.True(editor.Item_Save.Visible)
                                editor.Item_Undo.PerformClick()
                                Assert.Equal("Saved", editor.txtKey.Text)
                                editor.txtKey.Text = "Deleted"
                                editor.Item_Save.PerformClick()
                                Assert.True(editor.Item_Save.Visible)
                                Assert.Equal("Deleted", editor.txtKey.Text)
                                editor.txtKey.Text = "Kept"
                                editor.cboCategory.Text = "Warnings"
                                editor.Item_Save.PerformClick()
                                Assert.False(editor.Item_Save.Visible)
                                Assert.Equal({"502 - Deleted"}, Texts(Node(editor, "Messages", "English (United States)", "Errors (1)").Nodes))
                                Assert.Equal({"501 - Kept"}, Texts(Node(editor, "Messages", "English (United States)", "Warnings (1)").Nodes))
                            End Sub)
        Using items As New MessageItemsBO
            items.FillAll(projectPk, MessageItemType.Message, 1033)
            Assert.True(items.Seek("msg_key='Kept' AND msg_Category='Warnings'"))
        End Using
    End Sub

    Private Shared Function InfoBoxShown(ByVal title As String) As Boolean
        Return Application.OpenForms.OfType(Of InfoBox)().Any(Function(b) b.Text = title)
    End Function

    Private Shared Function ItemKeys(ByVal projectPk As Integer) As String()
        Using items As New MessageItemsBO
            items.FillAll(projectPk)
            Return items.CurrentDataTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("msg_key")) & "/" & CStr(r("msg_language"))).OrderBy(Function(k) k).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub TextValueIsEditedAndSaved()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Text Values", "English (United States)", "Title (1)", "Caption")
                                Assert.True(editor.PageTextValue.Visible)
                                Assert.Equal("Caption", editor.Textbox1.Text)
                                Assert.Equal("Caption text", editor.txtData.Text)
                                Assert.Equal("Title", editor.cboTextValueCategory.Text)
                                editor.txtData.Text = "New caption"
                                editor.cboTextValueCategory.Text = "Labels"
                                editor.Item_Save.PerformClick()
                                Assert.Equal({"Caption"}, Texts(Node(editor, "Text Values", "English (United States)", "Labels (1)").Nodes))
                            End Sub)
        Using items As New MessageItemsBO
            items.FillAll(projectPk, MessageItemType.Text, 1033)
            Assert.Equal("New caption", items.msg_text)
        End Using
    End Sub

    <Fact>
    Public Sub ProjectSettingsPageSavesAndAnAddedLanguageJoinsTheTree()
        Dim projectPk = SampleProject()
        Dim title = UniqueName("Settings")
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Project Settings")
                                Assert.True(editor.PageProjectSettings.Visible)
                                Dim settings = editor.ProjectSettingsControl1
                                Assert.Equal(2, settings.lstLanguages.Items.Count)
                                settings.txtName.Text = title
                                WhenOpens(Of ProjectLanguageDialog)(Sub(child)
                                                                        child.cboLanguage.SelectedValue = 1036
                                                                        Click(child, "OK")
                                                                    End Sub)
                                settings.cmdAdd.PerformClick()
                                Assert.True(editor.Item_Save.Visible)
                                editor.Item_Save.PerformClick()
                                Assert.Contains("French (France)", Texts(Node(editor, "Messages").Nodes))
                            End Sub)
        Assert.Equal(title, New MessageProjectsBO().GetDataTable("SELECT prj_title FROM MessageProjects WHERE prj_pk = " & projectPk).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub GenerateGivesTheNextEventIdAndTestShowsTheMessageWithTestValues()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (2)", "502 - Deleted")
                                editor.cmdGenerate.PerformClick()
                                Assert.Equal(CDec(editor.MessageItems.GetNextEventID()), editor.txtEventID.Value)
                                editor.txtMessage.Text = "Value {0} and {50}"
                                Dim shown = ""
                                WhenWindowOpens("Title", Sub(box)
                                                             shown = Descendants(box).OfType(Of RichTextBox)().Single().Text
                                                             Click(box, "OK")
                                                         End Sub)
                                editor.cmi_Test_Numeric.PerformClick()
                                Assert.Equal("Value 1000 and 1050", shown.Trim())
                                WhenWindowOpens("Title", Sub(box)
                                                             shown = Descendants(box).OfType(Of RichTextBox)().Single().Text
                                                             Click(box, "OK")
                                                         End Sub)
                                editor.cmi_Test_Character.PerformClick()
                                Assert.Equal("Value TestValue0 and TestValue50", shown.Trim())
                            End Sub)
    End Sub

    <Fact>
    Public Sub NewEntryDuplicateAndDeleteChangeTheItems()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Text Values", "German (Germany)")
                                editor.cmiAdd.PerformClick()
                                Dim added = editor.tvMessages.SelectedNode.Text
                                Assert.StartsWith("New_Key_", added)
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (2)", "501 - Saved")
                                editor.cmiCopy.PerformClick()
                                Assert.StartsWith("501 - Saved_", editor.tvMessages.SelectedNode.Text)
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (3)", "502 - Deleted")
                                editor.cmiDelete.PerformClick()
                                Assert.DoesNotContain("502 - Deleted", Texts(Node(editor, "Messages", "English (United States)", "Errors (2)").Nodes))
                            End Sub)
        Dim keys = ItemKeys(projectPk)
        Assert.DoesNotContain("Deleted/1033", keys)
        Assert.Contains(keys, Function(k) k.StartsWith("New_Key_") AndAlso k.EndsWith("/1031"))
        Assert.Contains(keys, Function(k) k.StartsWith("Saved_") AndAlso k.EndsWith("/1033"))
    End Sub

    Private Shared Sub Rename(ByVal editor As MessageEditor, ByVal node As TreeNode, ByVal label As String)
        editor.tvMessages.SelectedNode = node
        editor.cmiRename.PerformClick()
        GetType(TreeView).GetMethod("OnAfterLabelEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(editor.tvMessages, {New NodeLabelEditEventArgs(node, label)})
    End Sub

    <Fact>
    Public Sub RenameChangesTheKeyInEveryLanguageAndTheCategoryOfItsItems()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                Rename(editor, Node(editor, "Messages", "English (United States)", "Errors (2)", "501 - Saved"), "Deleted")
                                Assert.True(InfoBoxShown("Broken Rules Exist"))
                                editor.MessageItems.Undo()
                                Rename(editor, Node(editor, "Messages", "English (United States)", "Errors (2)", "501 - Saved"), "Stored")
                                Rename(editor, Node(editor, "Messages", "English (United States)", "Errors (2)"), "Failures")
                                Assert.Equal({"501 - Stored", "502 - Deleted"}, Texts(Node(editor, "Messages", "English (United States)", "Failures (2)").Nodes))
                            End Sub)
        Assert.Equal({"Caption/1031", "Caption/1033", "Deleted/1033", "Stored/1031", "Stored/1033"}, ItemKeys(projectPk))
    End Sub

    Private Shared Sub OpenTreeMenu(ByVal editor As MessageEditor)
        GetType(ToolStripDropDown).GetMethod("OnOpening", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(editor.cmTree, {New System.ComponentModel.CancelEventArgs()})
    End Sub

    Private Shared Function MenuItem(ByVal menu As ToolStripMenuItem, ByVal text As String) As ToolStripMenuItem
        Return menu.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text.Contains(text))
    End Function

    <Fact>
    Public Sub CopyToLanguageAndCopyAllMissingKeysFillTheOtherLanguage()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "English (United States)", "Errors (2)", "502 - Deleted")
                                OpenTreeMenu(editor)
                                MenuItem(editor.cmiCopyToLanguage, "German").PerformClick()
                                Assert.True(InfoBoxShown("Item Copied to German (Germany)") OrElse Texts(Node(editor, "Messages", "German (Germany)", "Errors (2)").Nodes).Contains("502 - Deleted"))
                                NewItem(projectPk, "Lonely", 1033)
                                editor.cmdReload.PerformClick()
                                editor.tvMessages.SelectedNode = Node(editor, "Text Values", "English (United States)")
                                OpenTreeMenu(editor)
                                MenuItem(editor.cmiCopyAllMissingToLanguage, "German").PerformClick()
                                Assert.True(InfoBoxShown("1 items Copied to German (Germany)"))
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
                                editor.cmiCopyKeyName.PerformClick()
                                Assert.Equal("Caption", Clipboard.GetText())
                            End Sub)
    End Sub

    <Fact>
    Public Sub MoveToProjectMovesTheItemAndAddsItsLanguageToTheTarget()
        Dim projectPk = SampleProject()
        Dim targetPk = NewProject(False, 1036)
        OnEditor(projectPk, Sub(editor)
                                editor.tvMessages.SelectedNode = Node(editor, "Messages", "German (Germany)", "Errors (1)", "501 - Saved")
                                WhenOpens(Of ProjectSelectionDialog)(Sub(dialog)
                                                                         dialog.cboProject.SelectedValue = targetPk
                                                                         Click(dialog, "OK")
                                                                     End Sub)
                                editor.cmiMoveToProject.PerformClick()
                                Assert.Empty(Node(editor, "Messages", "German (Germany)").Nodes)
                            End Sub)
        Assert.Equal({"Saved/1031"}, ItemKeys(targetPk))
        Using languages As New MessageLanguagesBO
            languages.FillByParentPrimaryKey(targetPk)
            Assert.True(languages.Seek("lng_codepage=1031"))
        End Using
    End Sub

    <Fact>
    Public Sub SearchFindsItemsGoesToThemAndRemembersItsOptions()
        Dim projectPk = SampleProject()
        OnEditor(projectPk, Sub(editor)
                                editor.cmdSearchArea.Checked = True
                                editor.txtSearchText.Text = "capt"
                                editor.cmdFind.PerformClick()
                                Assert.Equal(2, editor.lstSearchResults.Items.Count)
                                editor.mi_Search_TextAreas.Checked = False
                                editor.mi_Search_KeyNames.Checked = False
                                editor.cmdFind.PerformClick()
                                Assert.Equal(0, editor.lstSearchResults.Items.Count)
                                editor.mi_Search_KeyNames.Checked = True
                                editor.cmdFind.PerformClick()
                                editor.lstSearchResults.Items(0).Selected = True
                                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(editor.lstSearchResults, {EventArgs.Empty})
                                Assert.Equal("Caption", editor.tvMessages.SelectedNode.Text)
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
        Dim folder = New MessageProjectsBO().GetDataTable("SELECT prj_outputpath FROM MessageProjects WHERE prj_pk = " & projectPk).Rows(0)(0).ToString()
        OnUiThread(Sub()
                       Dim main As New MessageMain()
                       main.Show()
                       Dim editor = OpenEditor(main, projectPk)
                       WhenWindowOpens("Generate Localization XML Documents", Sub(box) Click(box, "All Languages"))
                       editor.cmdPackage.PerformClick()
                       Assert.True(InfoBoxShown("XML Generation Successful"))
                       Directory.Delete(folder, True)
                       WhenWindowOpens("Generate Localization XML Documents", Sub(box) Click(box, "All Languages"))
                       editor.cmdPackage.PerformClick()
                       Assert.True(InfoBoxShown("Invalid Output Path"))
                       NewItem(projectPk, "Reloaded", 1033)
                       editor.cmdReload.PerformClick()
                       Assert.Contains("Reloaded", Texts(Node(editor, "Text Values", "English (United States)", "Title (2)").Nodes))
                       editor.cmdClose.PerformClick()
                       Assert.Empty(main.MdiChildren)
                       Assert.Empty(Find(Of ThemedLinkMenu)(main, "tlmOpenProfiles").ItemCollection)
                   End Sub)
    End Sub

End Class
