Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Button = System.Windows.Forms.Button
Imports ListView = System.Windows.Forms.ListView

''' <summary>The translation jobs of the main window's Translations menu, through the forms as the menu opens them.</summary>
Public Class TranslationTests
    Inherits DatabaseTests

    ''' <summary>A project in English and German: a message and a text value in English, an old German text value.</summary>
    Private Shared Function SampleProject(ByRef messagePk As Integer, ByRef valuePk As Integer) As Integer
        Dim projectPk = NewProject(False, 1033, 1031)
        ' MessageItemsBO is opened and given a new row for this project only to ask it for the
        ' next event ID. The message's ID is that value plus 100, so a next ID of 7 gives event
        ' 107.
        Using items As New MessageItemsBO
            items.NewRow()
            items.msg_prj_pk = projectPk
            ' The Greeting message is created in English with text "Hello" and "Main" as its
            ' further value. Its key comes back through messagePk.
            messagePk = NewItem(projectPk, "Greeting", 1033, items.GetNextEventID() + 100, MessageItemType.Message, "Hello", "Main")
        End Using
        ' Caption is a plain text value with no event ID. Only its English row's key is returned
        ' through valuePk, because that row is what the editor and picker list.
        valuePk = NewItem(projectPk, "Caption", 1033, text:="Caption text")
        ' A German Caption row already exists with different text. The import later has to update
        ' this row rather than add a second one, and the same-text selection must not tick
        ' Caption.
        NewItem(projectPk, "Caption", 1031, text:="Alter Text")
        ' The project key is returned, while the two item keys leave through the ByRef parameters.
        Return projectPk
    End Function

    Private Shared Function InfoBoxShown(ByVal title As String) As Boolean
        ' Matches any open InfoBox by caption. Boxes are not closed here, so a box shown by an
        ' earlier step still counts, which is why each check looks for a caption that only its own
        ' step produces.
        Return Application.OpenForms.OfType(Of InfoBox)().Any(Function(b) b.Text = title)
    End Function

    Private Shared Function Row(ByVal list As ListView, ByVal tag As Integer) As ListViewItem
        ' Finds the list row whose Tag holds the given primary key. When no row matches, the
        ' result is Nothing and the caller's Checked or Selected assignment fails with a
        ' NullReferenceException.
        Return list.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) CInt(i.Tag) = tag)
    End Function

    ''' <summary>Ticks the items in the picker and accepts.</summary>
    Private Shared Sub Pick(ByVal editor As TranslationProjectEditor, ByVal button As ToolStripButton, ByVal ParamArray messagePks As Integer())
        ' The picker handler is registered before the button click that opens the picker. Each
        ' helper and test in this class keeps that order of registering first, then clicking.
        WhenOpens(Of TranslationProjectItemPicker)(Sub(picker)
                                                       ' The picker's list is filled after the form opens.
                                                       ' Ticking rows before it has any would find nothing,
                                                       ' so the handler waits for the first row.
                                                       WaitUntil(Function() picker.lstItems.Items.Count > 0)
                                                       For Each pk In messagePks
                                                           Row(picker.lstItems, pk).Checked = True
                                                       Next
                                                       ' cmdSave accepts the ticked rows into the editor;
                                                       ' cmdCancel, used elsewhere, drops them.
                                                       picker.cmdSave.PerformClick()
                                                   End Sub)
        button.PerformClick()
    End Sub

    ''' <summary>Creates the translation project English to German with the items, through the maintenance window.</summary>
    Private Shared Function NewTranslationProject(ByVal maintenance As TranslationProjectMaintenance, ByVal projectPk As Integer, ByVal title As String, ByVal messagePk As Integer, ByVal valuePk As Integer) As Integer
        ' Fills the editor with source and target languages, 1033 to 1031, which is the pair under
        ' which maintenance groups the project as "German (Germany)". One message and one text
        ' value are picked through the picker before saving.
        WhenOpens(Of TranslationProjectEditor)(Sub(editor)
                                                   editor.cboProjects.SelectedValue = projectPk
                                                   editor.txtTitle.Text = title
                                                   editor.cboFrom.SelectedValue = 1033
                                                   editor.cboTo.SelectedValue = 1031
                                                   Pick(editor, editor.cmdMessages, messagePk)
                                                   Pick(editor, editor.cmdTextValues, valuePk)
                                                   editor.cmdSave.PerformClick()
                                               End Sub)
        ' cmdAdd opens the editor handled above; once it returns, the new project is listed in
        ' maintenance.
        maintenance.cmdAdd.PerformClick()
        ' The new translation project is found by its title in the second column, and its key is
        ' read from the Tag. First throws when no row has that title, so a save that did not
        ' happen fails here.
        Return CInt(maintenance.lstProjects.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = title).Tag)
    End Function

    Private Shared Function OpenMaintenance(ByVal main As MessageMain) As TranslationProjectMaintenance
        Dim opened As TranslationProjectMaintenance = Nothing
        ' opened is only set if the handler runs while the menu item is clicked; otherwise the
        ' function returns Nothing.
        WhenOpens(Of TranslationProjectMaintenance)(Sub(form) opened = form)
        main.cmi_Translate_Projects.PerformClick()
        Return opened
    End Function

    <Fact>
    Public Sub TranslationProjectsAreAddedWithTheirItemsEditedGroupedAndDeleted()
        ' Values observed inside the UI-thread callbacks are copied into these locals and asserted
        ' afterwards, once OnUiThread has returned.
        Dim messagePk, valuePk As Integer
        Dim projectPk = SampleProject(messagePk, valuePk)
        Dim title = UniqueName("Translation")
        Dim refused As New List(Of Boolean)
        Dim listed As String() = Nothing
        OnUiThread(Sub()
                       Dim main As New MessageMain()
                       main.Show()
                       WhenOpens(Of TranslationProjectMaintenance)(
                           Sub(maintenance)
                               WhenOpens(Of TranslationProjectEditor)(
                                   Sub(editor)
                                       editor.cboProjects.SelectedValue = projectPk
                                       editor.txtTitle.Text = title
                                       editor.cboFrom.SelectedValue = 1033
                                       ' Source and target are both set to 1033. Saving must be
                                       ' refused, leaving the editor visible with a "Broken Rules"
                                       ' box.
                                       editor.cboTo.SelectedValue = 1033
                                       editor.cmdSave.PerformClick()
                                       refused.Add(editor.Visible AndAlso InfoBoxShown("Broken Rules"))
                                       editor.cboTo.SelectedValue = 1031
                                       WhenOpens(Of TranslationProjectItemPicker)(Sub(picker)
                                                                                      WaitUntil(Function() picker.lstItems.Items.Count > 0)
                                                                                      ' Select All followed by Cancel must leave the
                                                                                      ' editor's item list empty, which the next assertion
                                                                                      ' checks.
                                                                                      picker.cmdSelectAll.PerformClick()
                                                                                      picker.cmdCancel.PerformClick()
                                                                                  End Sub)
                                       editor.cmdMessages.PerformClick()
                                       Assert.Equal(0, editor.lstItems.Items.Count)
                                       Pick(editor, editor.cmdMessages, messagePk)
                                       Pick(editor, editor.cmdTextValues, valuePk)
                                       ' Each editor row is flattened to group header, key and
                                       ' third column. The expected values are
                                       ' "Messages:Greeting:Title" and "Texts:Caption:Caption
                                       ' text", so each picker fills its own group.
                                       listed = editor.lstItems.Items.Cast(Of ListViewItem)().Select(Function(i) i.Group.Header & ":" & i.SubItems(1).Text & ":" & i.SubItems(2).Text).ToArray()
                                       editor.cmdSave.PerformClick()
                                   End Sub)
                               maintenance.cmdAdd.PerformClick()
                               Dim added = maintenance.lstProjects.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = title)
                               ' Saved projects are grouped in maintenance by target language;
                               ' 1031 shows as "German (Germany)".
                               Assert.Equal("Translate To: German (Germany)", added.Group.Header)
                               ' cmdEdit acts on the selected row, so the row is selected before
                               ' the edit handler is registered and the button clicked.
                               added.Selected = True
                               WhenOpens(Of TranslationProjectEditor)(Sub(editor)
                                                                          ' Reopening the project must load both saved items,
                                                                          ' one message and one text value.
                                                                          Assert.Equal(2, editor.lstItems.Items.Count)
                                                                          editor.txtTitle.Text = title & "2"
                                                                          editor.cmdSave.PerformClick()
                                                                      End Sub)
                               maintenance.cmdEdit.PerformClick()
                               Dim edited = maintenance.lstProjects.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = title & "2")
                               edited.Selected = True
                               ' The key is read before the delete, because the row is gone from
                               ' the list afterwards.
                               Dim deletedPk = CInt(edited.Tag)
                               maintenance.cmdDelete.PerformClick()
                               ' Deleting a translation project must also remove its rows in
                               ' MessageTranslationItems, counted here by their mti_mtp_pk.
                               Assert.Equal(0L, CLng(New MessageProjectsBO().ExecuteScalar("SELECT COUNT(*) FROM MessageTranslationItems WHERE mti_mtp_pk = " & deletedPk)))
                               ' StartsWith covers both the original title and the edited title
                               ' with "2" appended.
                               Assert.DoesNotContain(maintenance.lstProjects.Items.Cast(Of ListViewItem)(), Function(i) i.SubItems(1).Text.StartsWith(title))
                               maintenance.Close()
                           End Sub)
                       main.cmi_Translate_Projects.PerformClick()
                   End Sub)
        ' A single True means the editor handler ran once and the same-language save was refused.
        Assert.Equal({True}, refused)
        ' The rows are sorted before comparing, so the check does not depend on the order the
        ' editor lists its groups in.
        Assert.Equal({"Messages:Greeting:Title", "Texts:Caption:Caption text"}, listed.OrderBy(Function(l) l).ToArray())
    End Sub

    <Fact>
    Public Sub PickerMarksItemsOfOtherPackagesAndSelectsItemsWithTheSameTextOrNone()
        Dim messagePk, valuePk As Integer
        Dim projectPk = SampleProject(messagePk, valuePk)
        ' "Same" has the same text, "Hello", in English and German, while Caption's two texts
        ' differ. This gives the same-text selection exactly one match.
        Dim same = NewItem(projectPk, "Same", 1033, text:="Hello")
        NewItem(projectPk, "Same", 1031, text:="Hello")
        Dim included As String() = Nothing
        Dim sameText As String() = Nothing
        ' -1 cannot be a checked-item count, so if the picker handler never runs the final
        ' assertion of 0 fails.
        Dim none As Integer = -1
        OnUiThread(Sub()
                       Dim main As New MessageMain()
                       main.Show()
                       WhenOpens(Of TranslationProjectMaintenance)(
                           Sub(maintenance)
                               ' The first package takes Caption, so in the second package's
                               ' picker Caption is an item of another package.
                               NewTranslationProject(maintenance, projectPk, UniqueName("First"), messagePk, valuePk)
                               ' The second package takes the message and Same, and its key is
                               ' kept for editing.
                               Dim secondPk = NewTranslationProject(maintenance, projectPk, UniqueName("Second"), messagePk, same)
                               Row(maintenance.lstProjects, secondPk).Selected = True
                               WhenOpens(Of TranslationProjectEditor)(
                                   Sub(editor)
                                       WhenOpens(Of TranslationProjectItemPicker)(
                                           Sub(picker)
                                               WaitUntil(Function() picker.lstItems.Items.Count > 0)
                                               ' The fourth column marks whether an item already
                                               ' belongs to another package: "Caption:Yes" because
                                               ' of the first package, "Same:No".
                                               included = picker.lstItems.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & ":" & i.SubItems(3).Text).ToArray()
                                               ' Same Text ticks only the items whose
                                               ' target-language text equals the source text, here
                                               ' Same and not Caption.
                                               picker.cmdSameText.PerformClick()
                                               sameText = picker.lstItems.CheckedItems.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray()
                                               ' Select None must clear every tick, which gives the
                                               ' 0 checked items asserted at the end.
                                               picker.cmdSelectNone.PerformClick()
                                               none = picker.lstItems.CheckedItems.Count
                                               picker.cmdCancel.PerformClick()
                                           End Sub)
                                       ' The text values picker is opened on the existing second
                                       ' project, so the Yes/No marks reflect the package built
                                       ' just before.
                                       editor.cmdTextValues.PerformClick()
                                       editor.cmdCancel.PerformClick()
                                   End Sub)
                               ' cmdEdit opens the editor for the selected second project, which
                               ' triggers the handlers above.
                               maintenance.cmdEdit.PerformClick()
                               maintenance.Close()
                           End Sub)
                       main.cmi_Translate_Projects.PerformClick()
                   End Sub)
        Assert.Equal({"Caption:Yes", "Same:No"}, included.OrderBy(Function(i) i).ToArray())
        Assert.Equal({"Same"}, sameText)
        Assert.Equal(0, none)
    End Sub

    ''' <summary>A one-message SMTP server on this machine; returns the message it received.</summary>
    Private Shared Function ReceiveMail(ByVal listener As TcpListener) As Task(Of String)
        ' Runs on a worker task so the UI test can send mail while the server waits. Only one
        ' connection is accepted, and the task ends when the client sends QUIT or closes the
        ' stream.
        Return Task.Run(Function()
                            ' AutoFlush sends every reply at once, and NewLine is CRLF, which SMTP
                            ' requires for line endings.
                            Using client = listener.AcceptTcpClient(), stream = client.GetStream(), reader As New IO.StreamReader(stream), writer As New IO.StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                                ' A 220 greeting is sent first, because an SMTP client waits for
                                ' it before its first command.
                                writer.WriteLine("220 localhost")
                                Dim data As New Text.StringBuilder
                                Do
                                    Dim line = reader.ReadLine()
                                    ' A closed connection makes ReadLine return Nothing, which
                                    ' ends the session.
                                    If line Is Nothing Then Exit Do
                                    If line.StartsWith("DATA", StringComparison.OrdinalIgnoreCase) Then
                                        ' 354 tells the client to send the message body. The body
                                        ' runs up to a line holding only a dot.
                                        writer.WriteLine("354 go on")
                                        Do
                                            line = reader.ReadLine()
                                            If line = "." Then Exit Do
                                            ' Only body lines are kept; commands and the
                                            ' end-of-body dot line are not part of the result.
                                            data.AppendLine(line)
                                        Loop
                                        writer.WriteLine("250 queued")
                                    ElseIf line.StartsWith("QUIT", StringComparison.OrdinalIgnoreCase) Then
                                        writer.WriteLine("221 bye")
                                        Exit Do
                                    Else
                                        ' Every other command, such as EHLO, MAIL FROM or RCPT TO,
                                        ' is accepted with 250 without being checked.
                                        writer.WriteLine("250 ok")
                                    End If
                                Loop
                                Return data.ToString()
                            End Using
                        End Function)
    End Function

    <Fact>
    Public Sub PackageIsExportedTranslatedMailedBackAndImported()
        Dim messagePk, valuePk As Integer
        Dim projectPk = SampleProject(messagePk, valuePk)
        Dim package = Path.Combine(NewFolder(), "German.TPE")
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint and typed
        ' into the wizard.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        ' The server starts accepting before any UI runs, so the translator's send finds it
        ' listening.
        Dim mail = ReceiveMail(listener)
        Dim exported As String = Nothing
        Dim imported As String = Nothing
        OnUiThread(Sub()
                       Dim main As New MessageMain()
                       main.Show()
                       WhenOpens(Of TranslationProjectMaintenance)(
                           Sub(maintenance)
                               Dim translationPk = NewTranslationProject(maintenance, projectPk, UniqueName("Export"), messagePk, valuePk)
                               Row(maintenance.lstProjects, translationPk).Selected = True
                               WhenOpens(Of TranslationExportPackage)(
                                   Sub(wizard)
                                       Click(wizard, "Next >")
                                       ' The summary page counts items under "MessageItems"; the
                                       ' project holds one message and one text value, and "1" is
                                       ' expected there.
                                       Assert.Equal("1", wizard.tdProject.Items("MessageItems").Value)
                                       ' Layout check: the group box must fit inside the settings
                                       ' page's client area.
                                       Assert.True(wizard.ThemedGroupBox2.Bottom <= wizard.PageSettings.ClientSize.Height)
                                       Dim taken = Path.Combine(NewFolder(), "Taken.TPE")
                                       ' A folder already stands at the package path, so writing
                                       ' the package there fails, giving "Export Failed" with no
                                       ' completion page.
                                       Directory.CreateDirectory(taken)
                                       wizard.txtPackageFile.Text = taken
                                       Assert.True(wizard.chkSMTP.Enabled)
                                       wizard.chkSMTP.Checked = True
                                       ' Mail goes to the local one-message server, on its picked
                                       ' port, with no user and without SSL.
                                       wizard.txtSMTPServer.Text = "127.0.0.1"
                                       wizard.txtSMTPPort.Value = port
                                       wizard.txtSMTPUser.Text = ""
                                       wizard.txtFromEmail.Text = "translator@example.com"
                                       wizard.txtToEmail.Text = "owner@example.com"
                                       wizard.chkSMTPSSL.Checked = False
                                       Click(wizard, "Finish")
                                       WaitUntil(Function() InfoBoxShown("Export Failed"), 30)
                                       Assert.False(wizard.PageComplete.Visible)
                                       ' The second Finish uses a free path and must reach the
                                       ' completion page.
                                       wizard.txtPackageFile.Text = package
                                       Click(wizard, "Finish")
                                       WaitUntil(Function() wizard.PageComplete.Visible, 30)
                                       exported = wizard.tdComplete.Items("KeysExported").Value
                                       Dim size = wizard.tdComplete.Items("FileSize").Value
                                       ' Exporting the same project again must give a package of
                                       ' the same size.
                                       Click(wizard, "Finish")
                                       WaitUntil(Function() wizard.PageComplete.Visible, 30)
                                       Assert.Equal(size, wizard.tdComplete.Items("FileSize").Value)
                                       wizard.Close()
                                   End Sub)
                               maintenance.cmdExport.PerformClick()
                               maintenance.Close()
                           End Sub)
                       main.cmi_Translate_Projects.PerformClick()
                       WhenOpens(Of ClientTranslationEditor)(
                           Sub(translator)
                               WhenWindowOpens("Open Translation Package", Sub(dialog)
                                                                                 ' The file name is typed into the dialog's editable
                                                                                 ' combo box, the one with DropDown style, before
                                                                                 ' Open is clicked.
                                                                                 Descendants(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = package
                                                                                 Click(dialog, "Open")
                                                                             End Sub)
                               ' cmdOpen shows the file dialog handled above and loads the
                               ' package's two items into the translator.
                               translator.cmdOpen.PerformClick()
                               Assert.Equal(2, translator.lstItems.Items.Count)
                               Row(translator.lstItems, messagePk).Selected = True
                               ' The message gets a new title and text. The text value below only
                               ' gets text, and both are marked complete.
                               translator.txtNewTitle.Text = "Haupt"
                               translator.txtNewText.Text = "Hallo"
                               translator.chkComplete.Checked = True
                               Row(translator.lstItems, valuePk).Selected = True
                               translator.txtNewText.Text = "Beschriftung"
                               translator.chkComplete.Checked = True
                               ' Saving sends the package by mail, which the local server
                               ' receives; "Package Sent" confirms it.
                               translator.cmdSave.PerformClick()
                               Assert.True(InfoBoxShown("Package Sent"))
                               ' Waits up to 10000 ms for the server task to finish its one
                               ' session.
                               Assert.True(mail.Wait(10000))
                               ' With the listener stopped, the second save cannot connect, so
                               ' "Package Not Sent" must show while the package file stays on
                               ' disk.
                               listener.Stop()
                               translator.cmdSave.PerformClick()
                               Assert.True(InfoBoxShown("Package Not Sent"))
                               Assert.True(New FileInfo(package).Length > 0)
                               translator.cmdClose.PerformClick()
                           End Sub)
                       main.cmi_Translate_Translate.PerformClick()
                       WhenOpens(Of TranslationImportPackage)(
                           Sub(wizard)
                               Click(wizard, "Next >")
                               wizard.txtPackageFile.Text = package
                               Click(wizard, "Finish")
                               WaitUntil(Function() wizard.PageComplete.Visible, 30)
                               ' "KeysImported" must report both translated items, as
                               ' "KeysExported" did.
                               imported = wizard.tdComplete.Items("KeysImported").Value
                               wizard.Close()
                           End Sub)
                       main.cmi_Translate_Import.PerformClick()
                   End Sub)
        Assert.Equal("2", exported)
        Assert.Equal("2", imported)
        Assert.Contains("owner@example.com", mail.Result)
        ' The mail must name the recipient and the package file, so both strings are expected in
        ' the received message.
        Assert.Contains("German.TPE", mail.Result)
        Using items As New MessageItemsBO
            ' German rows after import: still 2, since the old Caption row was updated rather than
            ' duplicated, and Greeting now has a German row.
            items.FillAll(projectPk, 1031)
            Assert.Equal(2, items.Count)
            Assert.True(items.Seek("msg_key='Greeting'"))
            Assert.Equal("Haupt", items.msg_title)
            Assert.Equal("Hallo", items.msg_text)
            ' The imported message is flagged as translated because it was marked complete in the
            ' translator.
            Assert.True(items.msg_IsTranslated)
            Assert.True(items.Seek("msg_key='Caption'"))
            Assert.Equal("Beschriftung", items.msg_text)
        End Using
    End Sub

    ''' <summary>A package as the export writes it: the project's items in English, each marked complete with the new text.</summary>
    Private Shared Function WritePackage(ByVal projectPk As Integer, ByVal newText As String) As String
        Dim folder = NewFolder()
        Using items As New MessageItemsBO, project As New MessageTranslationProjectsBO
            items.FillAll(projectPk, 1033)
            ' The three added columns carry the translation as the package holds it; the item
            ' table loaded by FillAll does not include them.
            items.CurrentDataTable.Columns.Add("msg_new_title", GetType(String))
            items.CurrentDataTable.Columns.Add("msg_new_text", GetType(String))
            items.CurrentDataTable.Columns.Add("msg_new_complete", GetType(Boolean))
            For Each row As DataRow In items.CurrentDataTable.Rows
                row("msg_new_title") = ""
                ' With newText set to "", every row is marked complete but has empty text, which
                ' the import's rules reject.
                row("msg_new_text") = newText
                row("msg_new_complete") = True
            Next
            ' WriteSchema keeps the column types, including the added ones, so the import can read
            ' the rows back typed.
            items.CurrentDataTable.WriteXml(Path.Combine(folder, "MessageItems.xml"), XmlWriteMode.WriteSchema, True)
            ' One project row is added with only its target language, 1031, set.
            project.Add()
            project.mtp_tocodepage = 1031
            project.CurrentDataTable.WriteXml(Path.Combine(folder, "MessageTranslationProject.xml"), XmlWriteMode.WriteSchema, True)
        End Using
        ' The package is built from the two XML files and written to Rules.TPE in the same folder.
        Dim package As New MicroFour.StrataFrame.IO.Compression.PackageFile(Path.Combine(folder, "Rules.TPE"), True, True, "Translations")
        package.AddFile(Path.Combine(folder, "MessageTranslationProject.xml"))
        package.AddFile(Path.Combine(folder, "MessageItems.xml"))
        package.Close()
        Return Path.Combine(folder, "Rules.TPE")
    End Function

    <Fact>
    Public Sub ImportRefusesAMissingFileAndListsTheRulesAPackageBreaks()
        Dim messagePk, valuePk As Integer
        Dim projectPk = SampleProject(messagePk, valuePk)
        ' Empty new texts make every item break the msg_text rule.
        Dim package = WritePackage(projectPk, "")
        Dim rules As String() = Nothing
        OnUiThread(Sub()
                       Dim main As New MessageMain()
                       main.Show()
                       WhenOpens(Of TranslationImportPackage)(
                           Sub(wizard)
                               Click(wizard, "Next >")
                               ' A path with no file behind it must be refused at once with
                               ' "Invalid File Specified".
                               wizard.txtPackageFile.Text = package & ".missing"
                               Click(wizard, "Finish")
                               Assert.True(InfoBoxShown("Invalid File Specified"))
                               wizard.txtPackageFile.Text = package & ".bad"
                               ' A file that exists but holds plain text makes the import throw.
                               ' The "Unhandled Exception" box is answered with OK, set up before
                               ' Finish because the box opens during it.
                               File.WriteAllText(wizard.txtPackageFile.Text, "not a package")
                               WhenWindowOpens("Unhandled Exception", Sub(box) Click(box, "OK"))
                               Click(wizard, "Finish")
                               ' The import works on bwWork; waiting until it is idle shows the
                               ' failed attempt is over before checking that no completion page
                               ' appeared.
                               WaitUntil(Function() Not wizard.bwWork.IsBusy, 30)
                               Assert.False(wizard.PageComplete.Visible)
                               wizard.txtPackageFile.Text = package
                               Click(wizard, "Finish")
                               ' For the well-formed but invalid package, the broken rules are
                               ' listed and the result reads "Failed".
                               WaitUntil(Function() wizard.lstRules.Items.Count > 0, 30)
                               Assert.Equal("Failed", wizard.tdComplete.Items("Result").Value)
                               rules = wizard.lstRules.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & ":" & i.SubItems(1).Text).ToArray()
                               wizard.Close()
                           End Sub)
                       main.cmi_Translate_Import.PerformClick()
                   End Sub)
        ' Each rule row is key and broken field, and both items break msg_text because their new
        ' text is empty.
        Assert.Equal({"Caption:msg_text", "Greeting:msg_text"}, rules.OrderBy(Function(r) r).ToArray())
    End Sub

End Class
