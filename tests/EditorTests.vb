Imports System.Windows.Forms
Imports Button = System.Windows.Forms.Button
Imports ListView = System.Windows.Forms.ListView

''' <summary>The jobs of the project editor (MessageEditor), opened as MessageMain opens it.</summary>
Public Class EditorTests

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

End Class
