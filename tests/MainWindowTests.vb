Imports System.Windows.Forms
Imports Button = System.Windows.Forms.Button
Imports ListView = System.Windows.Forms.ListView

''' <summary>The jobs of SFMessaging's main window, projects and languages, through the forms as MessageMain opens them.</summary>
Public Class MainWindowTests
    Inherits DatabaseTests

    ''' <summary>
    ''' The main window is shown so that its links and dialogs behave as they do for a user.
    ''' </summary>
    Private Shared Function OpenMain() As MessageMain
        Dim main As New MessageMain()
        main.Show()
        Return main
    End Function

    ''' <summary>
    ''' The link is looked up by its key in the named menu's ItemCollection.
    ''' </summary>
    Private Shared Sub ClickLink(ByVal main As MessageMain, ByVal menu As String, ByVal key As String)
        Dim links = Find(Of ThemedLinkMenu)(main, menu)
        links.PerformClick(links.ItemCollection(key))
    End Sub

    Private Shared Function InfoBoxShown(ByVal title As String) As Boolean
        Return Application.OpenForms.OfType(Of InfoBox)().Any(Function(b) b.Text = title)
    End Function

    ''' <summary>
    ''' This test uses a unique title and a real folder, so both the refusal and the later lookup by
    ''' title are unambiguous.
    ''' </summary>
    <Fact>
    Public Sub NewProjectRefusesBadInputThenOpensTheProjectInItsEditor()
        Dim title = UniqueName("New")
        Dim folder = NewFolder()
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       Dim refusals As New List(Of Boolean)
                       WhenOpens(Of ProjectNewDialog)(Sub(dialog)
                                                          ' A folder that does not exist must be refused. The
                                                          ' dialog stays open and a "Broken Rules" box
                                                          ' appears. The handler then fixes the inputs and
                                                          ' saves again.
                                                          Find(Of Textbox)(dialog, "txtOutputPath").Text = "/no/such/folder"
                                                          Click(dialog, "Save")
                                                          refusals.Add(dialog.Visible AndAlso InfoBoxShown("Broken Rules"))
                                                          Find(Of Textbox)(dialog, "txtName").Text = title
                                                          Find(Of Textbox)(dialog, "txtOutputPath").Text = folder
                                                          Find(Of CheckBox)(dialog, "chkInclude").Checked = True
                                                          Click(dialog, "Save")
                                                      End Sub)
                       ClickLink(main, "tlmActions", "NewProject")
                       ' A single True proves that the handler ran once and that the refusal was
                       ' seen.
                       Assert.Equal({True}, refusals)
                       ' Saving a new project opens it in an editor, and a link keyed by the
                       ' project's key shows its title.
                       Dim editor = main.MdiChildren.OfType(Of MessageEditor)().Single()
                       Assert.Equal(title, Find(Of ThemedLinkMenu)(main, "tlmOpenProfiles").ItemCollection(editor.ProjectPk.ToString()).Title)
                   End Sub)
        Using project As New MessageProjectsBO, languages As New MessageLanguagesBO
            project.FillByPrimaryKey(CommonRepository())
            ' The row is found by the unique title. It must keep the folder and the include-common
            ' flag.
            Dim projects = project.GetDataTable("SELECT prj_pk, prj_outputpath, prj_includecommon FROM MessageProjects WHERE prj_title = '" & title & "'")
            Assert.Equal(folder, projects.Rows(0)("prj_outputpath"))
            Assert.True(CBool(projects.Rows(0)("prj_includecommon")))
            languages.FillByParentPrimaryKey(projects.Rows(0)("prj_pk"))
            ' The new project has exactly one language, and it is marked as the base language.
            Assert.Equal(1, languages.Count)
            Assert.True(languages.lng_baselanguage)
        End Using
    End Sub

    ''' <summary>
    ''' This returns Nothing when the project row is gone, which is how deletion is checked.
    ''' </summary>
    Private Shared Function ProjectTitle(ByVal projectPk As Integer) As String
        Using project As New MessageProjectsBO
            project.FillByPrimaryKey(projectPk)
            Return If(project.Count = 0, Nothing, project.prj_title)
        End Using
    End Function

    ''' <summary>
    ''' The project row is found through the key kept in Tag. It returns Nothing once the row has
    ''' left the list.
    ''' </summary>
    Private Shared Function ItemOf(ByVal list As ListView, ByVal projectPk As Integer) As ListViewItem
        Return list.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) CInt(i.Tag) = projectPk)
    End Function

    <Fact>
    Public Sub OpenProjectListsSortsEditsDeletesAndOpensProjects()
        Dim kept = NewProject(False, 1033)
        ' The doomed project gets an item and a translation project, so deleting it must clear
        ' three child tables as well.
        Dim doomed = NewProject(False, 1033)
        NewItem(doomed, "Doomed", 1033)
        Using translation As New MessageTranslationProjectsBO
            translation.Add()
            translation.mtp_prj_pk = doomed
            translation.mtp_title = UniqueName("Doomed")
            translation.mtp_fromcodepage = 1033
            translation.mtp_tocodepage = 1031
            Assert.Equal(SaveUndoResult.Success, translation.Save())
        End Using
        Dim renamed = UniqueName("Renamed")
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       WhenOpens(Of ProjectOpenDialog)(Sub(dialog)
                                                           Dim list = Find(Of ListView)(dialog, "lstProjects")
                                                           ' The common repository and ordinary projects use
                                                           ' different icons. The pixel at (8, 8) must be
                                                           ' opaque in one and differ between them.
                                                           Assert.Equal("server_message.png", ItemOf(list, CommonRepository()).ImageKey)
                                                           Assert.Equal("message.png", ItemOf(list, kept).ImageKey)
                                                           Dim repositoryColour = CType(list.SmallImageList.Images("server_message.png"), Bitmap).GetPixel(8, 8)
                                                           Assert.Equal(255, repositoryColour.A)
                                                           Assert.NotEqual(repositoryColour, CType(list.SmallImageList.Images("message.png"), Bitmap).GetPixel(8, 8))
                                                           ' Rows must already be in case-insensitive
                                                           ' current-culture order of title.
                                                           Dim titles = list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToList()
                                                           Assert.Equal(titles.OrderBy(Function(t) t, StringComparer.CurrentCultureIgnoreCase).ToList(), titles)
                                                           ItemOf(list, doomed).Selected = True
                                                           ' Delete removes the row from the list at once.
                                                           Click(dialog, "Delete")
                                                           Assert.Null(ItemOf(list, doomed))
                                                           ItemOf(list, kept).Selected = True
                                                           ' Edit opens the new-project dialog on the selected
                                                           ' project. The rename shows in the list after
                                                           ' saving.
                                                           WhenOpens(Of ProjectNewDialog)(Sub(editDialog)
                                                                                              Find(Of Textbox)(editDialog, "txtName").Text = renamed
                                                                                              Click(editDialog, "Save")
                                                                                          End Sub)
                                                           Click(dialog, "Edit...")
                                                           ' The row is selected again so that Open acts on the
                                                           ' kept project.
                                                           ItemOf(list, kept).Selected = True
                                                           Assert.Equal(renamed, ItemOf(list, kept).SubItems(1).Text)
                                                           Click(dialog, "Open")
                                                       End Sub)
                       ClickLink(main, "tlmActions", "OpenProject")
                       Assert.Equal(kept, main.MdiChildren.OfType(Of MessageEditor)().Single().ProjectPk)
                   End Sub)
        ' The project row and all its children are gone. COUNT(*) is widened with CLng before
        ' comparing to 0L.
        Assert.Null(ProjectTitle(doomed))
        For Each table In {"MessageLanguages WHERE lng_prj_pk", "MessageItems WHERE msg_prj_pk", "MessageTranslationProjects WHERE mtp_prj_pk"}
            Assert.Equal(0L, CLng(New MessageProjectsBO().ExecuteScalar("SELECT COUNT(*) FROM " & table & " = " & doomed)))
        Next
        Assert.Equal(renamed, ProjectTitle(kept))
    End Sub

    <Fact>
    Public Sub LanguagesAreAddedEditedAndRemovedAndADuplicateCodePageIsRefused()
        Dim projectPk = NewProject(False, 1033, 1036)
        Dim shown As New List(Of String)
        OnUiThread(Sub()
                       ' The dialog is opened on an existing project whose two languages are
                       ' loaded asynchronously, so the test waits for both rows.
                       Dim dialog As New ProjectNewDialog(False, projectPk)
                       dialog.Show()
                       Dim settings = Find(Of ProjectSettingsControl)(dialog, "ProjectSettingsControl1")
                       Dim list = Find(Of ListView)(settings, "lstLanguages")
                       Dim tools = Find(Of ThemedToolStrip)(settings, "ThemedToolStrip1")
                       WaitUntil(Function() list.Items.Count = 2)
                       ' Adding 1033, a language the project already has, is refused: the dialog
                       ' stays visible with "Broken Rules". Then 1031 is added with a yes text, an
                       ' event id and a speller.
                       WhenOpens(Of ProjectLanguageDialog)(Sub(child)
                                                               Find(Of ComboBox)(child, "cboLanguage").SelectedValue = 1033
                                                               Click(child, "OK")
                                                               ' Only the first OK is recorded. The second one
                                                               ' closes the dialog.
                                                               shown.Add(If(child.Visible AndAlso InfoBoxShown("Broken Rules"), "refused", "accepted"))
                                                               Find(Of ComboBox)(child, "cboLanguage").SelectedValue = 1031
                                                               Find(Of Textbox)(child, "Textbox1").Text = "Ja"
                                                               Find(Of Textbox)(child, "Textbox5").Text = "42"
                                                               Find(Of ComboBox)(child, "cboSpellCheck").SelectedValue = CInt(SpellerLanguages.Rapidspell)
                                                               Click(child, "OK")
                                                           End Sub)
                       tools.Items("cmdAdd").PerformClick()
                       Assert.Equal(3, list.Items.Count)
                       ' Rows are found by ImageKey, which begins with the language's code page.
                       list.Items.Cast(Of ListViewItem)().First(Function(i) i.ImageKey = "1036D").Selected = True
                       WhenOpens(Of ProjectLanguageDialog)(Sub(child)
                                                               Find(Of Textbox)(child, "Textbox2").Text = "Non"
                                                               Click(child, "OK")
                                                           End Sub)
                       tools.Items("cmdEdit").PerformClick()
                       ' Cancelling an add leaves the count at three.
                       WhenOpens(Of ProjectLanguageDialog)(Sub(child) Click(child, "Cancel"))
                       tools.Items("cmdAdd").PerformClick()
                       Assert.Equal(3, list.Items.Count)
                       ' Removing English leaves two rows. Nothing reaches the database until
                       ' Save.
                       list.Items.Cast(Of ListViewItem)().First(Function(i) i.ImageKey = "1033D").Selected = True
                       tools.Items("cmdRemove").PerformClick()
                       Assert.Equal(2, list.Items.Count)
                       Click(dialog, "Save")
                   End Sub)
        Assert.Equal({"refused"}, shown)
        Using languages As New MessageLanguagesBO
            languages.FillByParentPrimaryKey(projectPk)
            ' Rows are keyed by code page to check each language's saved fields.
            Dim rows = languages.CurrentDataTable.Rows.Cast(Of DataRow)().ToDictionary(Function(r) CInt(r("lng_codepage")))
            Assert.Equal({1031, 1036}, rows.Keys.OrderBy(Function(k) k).ToArray())
            Assert.Equal("Ja", rows(1031)("lng_yes"))
            Assert.Equal(42, rows(1031)("lng_EventId"))
            Assert.Equal(CInt(SpellerLanguages.Rapidspell), rows(1031)("lng_SpellerLanguage"))
            Assert.Equal("Non", rows(1036)("lng_no"))
        End Using
    End Sub

    <Fact>
    Public Sub RepositoryAndOpenWindowsSwitchEditorsAndClosingRemovesTheLink()
        Dim projectPk = NewProject(False, 1033)
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       ' The repository opens as an editor on the common repository's key, but it
                       ' gets no open-profile link.
                       ClickLink(main, "tlmActions", "Repository")
                       Dim repository = main.MdiChildren.OfType(Of MessageEditor)().Single()
                       Assert.Equal(CommonRepository(), repository.ProjectPk)
                       Dim links = Find(Of ThemedLinkMenu)(main, "tlmOpenProfiles")
                       Assert.Empty(links.ItemCollection)
                       WhenOpens(Of ProjectOpenDialog)(Sub(dialog)
                                                           ItemOf(Find(Of ListView)(dialog, "lstProjects"), projectPk).Selected = True
                                                           Click(dialog, "Open")
                                                       End Sub)
                       ClickLink(main, "tlmActions", "OpenProject")
                       Dim editor = main.MdiChildren.OfType(Of MessageEditor)().Single(Function(f) f.ProjectPk = projectPk)
                       ' The repository is activated first, so that the link click must switch the
                       ' active child to the project editor.
                       repository.Activate()
                       ClickLink(main, "tlmOpenProfiles", projectPk.ToString())
                       Assert.Same(editor, main.ActiveMdiChild)
                       Assert.Equal(2, main.MdiChildren.Length)
                       ' Closing the project editor removes its link.
                       editor.Close()
                       Assert.Empty(links.ItemCollection)
                   End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndCopyright()
        OnUiThread(Sub()
                       Dim main = OpenMain()
                       main.mi_Setup_About.PerformClick()
                       Dim about = main.MdiChildren.OfType(Of AboutMessaging)().Single()
                       Dim copyright = CType(Attribute.GetCustomAttribute(GetType(MessageMain).Assembly, GetType(Reflection.AssemblyCopyrightAttribute)), Reflection.AssemblyCopyrightAttribute)
                       Assert.Equal(GetType(MessageMain).Assembly.GetName().Version.ToString(), about.lblVersion.Text)
                       Assert.Equal(If(copyright Is Nothing, "", copyright.Copyright), about.lblCopyright.Text)
                       Assert.True(about.lblVersion.Visible)
                   End Sub)
    End Sub

    ''' <summary>Runs xdotool with the arguments and returns what it printed; fails after 30 seconds.</summary>
    Private Shared Function XdoTool(ByVal arguments As String) As String
        ' Standard output is read asynchronously before waiting, so a full pipe cannot stall the
        ' tool while the test waits. A tool still running after 30 seconds is killed, and its
        ' output so far is returned.
        Using tool = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output = tool.StandardOutput.ReadToEndAsync()
            If Not tool.WaitForExit(30000) Then tool.Kill()
            Return output.Result.Trim()
        End Using
    End Function

    <Fact>
    Public Sub StartAsksForTheConnectionWhenNoneIsStoredKeepsItAndShowsTheMainWindow()
        ' The program's own config is replaced with an empty configuration, so no connection is
        ' stored. The original is restored in the outer Finally.
        Dim exe = New Uri(GetType(MessageMain).Assembly.CodeBase).LocalPath
        Dim configFile = exe & ".config"
        Dim original = File.ReadAllText(configFile)
        Dim connection = System.Configuration.ConfigurationManager.ConnectionStrings("StrataFrame").ConnectionString
        File.WriteAllText(configFile, "<?xml version=""1.0"" encoding=""utf-8""?><configuration></configuration>")
        Try
            ' The program runs as a separate process under mono, and xdotool drives its windows.
            Using program = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
                Try
                    ' --sync waits until the data store window is visible. The main window must
                    ' not appear before a connection is given.
                    Assert.NotEmpty(XdoTool("search --sync --onlyvisible --name ""StrataFrame Data Store"""))
                    Assert.Empty(XdoTool("search --onlyvisible --name ""Messaging Editor"""))
                    ' The test's own connection string is typed in and confirmed.
                    XdoTool("type --delay 5 """ & connection & """")
                    XdoTool("key Return")
                    Assert.NotEmpty(XdoTool("search --sync --onlyvisible --name ""Messaging Editor"""))
                    ' The entered connection must be written into the config, and the program must
                    ' still be running.
                    Assert.Contains(connection, File.ReadAllText(configFile))
                    Assert.False(program.HasExited)
                Finally
                    ' The program is killed whether or not the checks pass.
                    program.Kill()
                End Try
            End Using
        Finally
            File.WriteAllText(configFile, original)
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseConnectionChangeClosesTheEditorsAndUsesTheNewConnection()
        ' This is the test process's own config file, restored in Finally.
        Dim configFile = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim original = File.ReadAllText(configFile)
        Try
            OnUiThread(Sub()
                           Dim main = OpenMain()
                           ClickLink(main, "tlmActions", "Repository")
                           Dim changed = ""
                           ' The connection dialog is recognised by a text box whose text starts
                           ' with "Server=".
                           WhenWindowOpens(Function(f) Descendants(f).OfType(Of TextBox)().Any(Function(b) b.Text.StartsWith("Server=")), Sub(dialog)
                                                                                                Dim box = Descendants(dialog).OfType(Of TextBox)().Single()
                                                                                                ' A timeout option is appended, so the saved change
                                                                                                ' can be found in the file.
                                                                                                changed = box.Text & ";Connection Timeout=21"
                                                                                                box.Text = changed
                                                                                                Click(dialog, "OK")
                                                                                            End Sub)
                           main.mi_Setup_DatabaseConnection.PerformClick()
                           ' Changing the connection closes every open editor.
                           Assert.Empty(main.MdiChildren)
                           ClickLink(main, "tlmActions", "Repository")
                           ' The repository reopens on the new connection, and the change is saved
                           ' to the config.
                           Assert.Equal(CommonRepository(), main.MdiChildren.OfType(Of MessageEditor)().Single().ProjectPk)
                           Assert.Contains("Connection Timeout=21", File.ReadAllText(configFile))
                       End Sub)
        Finally
            File.WriteAllText(configFile, original)
        End Try
    End Sub

End Class
