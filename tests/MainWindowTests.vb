Imports System.Windows.Forms
Imports Button = System.Windows.Forms.Button
Imports ListView = System.Windows.Forms.ListView

''' <summary>The jobs of SFMessaging's main window, projects and languages, through the forms as MessageMain opens them.</summary>
Public Class MainWindowTests

    Private Shared Function OpenMain() As MessageMain
        Dim main As New MessageMain()
        main.Show()
        Return main
    End Function

    Private Shared Sub ClickLink(ByVal main As MessageMain, ByVal menu As String, ByVal key As String)
        Dim links = Find(Of ThemedLinkMenu)(main, menu)
        links.PerformClick(links.ItemCollection(key))
    End Sub

    Private Shared Function InfoBoxShown(ByVal title As String) As Boolean
        Return Application.OpenForms.OfType(Of InfoBox)().Any(Function(b) b.Text = title)
    End Function

    <Fact>
    Public Sub NewProjectRefusesBadInputThenOpensTheProjectInItsEditor()
        Dim title = UniqueName("New")
        Dim folder = NewFolder()
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       Dim refusals As New List(Of Boolean)
                       WhenOpens(Of ProjectNewDialog)(Sub(dialog)
                                                          Find(Of Textbox)(dialog, "txtOutputPath").Text = "/no/such/folder"
                                                          Click(dialog, "Save")
                                                          refusals.Add(dialog.Visible AndAlso InfoBoxShown("Broken Rules"))
                                                          Find(Of Textbox)(dialog, "txtName").Text = title
                                                          Find(Of Textbox)(dialog, "txtOutputPath").Text = folder
                                                          Find(Of CheckBox)(dialog, "chkInclude").Checked = True
                                                          Click(dialog, "Save")
                                                      End Sub)
                       ClickLink(main, "tlmActions", "NewProject")
                       Assert.Equal({True}, refusals)
                       Dim editor = main.MdiChildren.OfType(Of MessageEditor)().Single()
                       Assert.Equal(title, Find(Of ThemedLinkMenu)(main, "tlmOpenProfiles").ItemCollection(editor.ProjectPk.ToString()).Title)
                   End Sub)
        Using project As New MessageProjectsBO, languages As New MessageLanguagesBO
            project.FillByPrimaryKey(CommonRepository())
            Dim projects = project.GetDataTable("SELECT prj_pk, prj_outputpath, prj_includecommon FROM MessageProjects WHERE prj_title = '" & title & "'")
            Assert.Equal(folder, projects.Rows(0)("prj_outputpath"))
            Assert.True(CBool(projects.Rows(0)("prj_includecommon")))
            languages.FillByParentPrimaryKey(projects.Rows(0)("prj_pk"))
            Assert.Equal(1, languages.Count)
            Assert.True(languages.lng_baselanguage)
        End Using
    End Sub

End Class
