Imports System.IO.Compression

''' <summary>The business object methods that 003 calls and 002 lacked, on the real database.</summary>
Public Class NewBusinessMethodsTests
    Inherits DatabaseTests

    Private Shared Function Keys(ByVal bo As MicroFour.StrataFrame.Business.BusinessLayer, ByVal column As String) As String()
        Return bo.CurrentDataTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(column))).OrderBy(Function(k) k).ToArray()
    End Function

    <Fact>
    Public Sub FillsByCategoryAndByTypeAndLanguage()
        Dim projectPk = NewProject(False, 1033, 1031)
        NewItem(projectPk, "A", 1033, 1, MessageItemType.Message, category:="Errors")
        NewItem(projectPk, "B", 1033, 2, MessageItemType.Message, category:="Errors")
        NewItem(projectPk, "C", 1031, 3, MessageItemType.Message, category:="Warnings")
        NewItem(projectPk, "D", 1033, type:=MessageItemType.Text, category:="Other")
        Using items As New MessageItemsBO
            items.FillDistinctCategories(projectPk, MessageItemType.Message)
            Assert.Equal({"Errors", "Warnings"}, Keys(items, "msg_Category"))
            items.FillAll(projectPk, MessageItemType.Message, 1033)
            Assert.Equal({"A", "B"}, Keys(items, "msg_key"))
            Assert.Equal("Errors", items.msg_Category)
        End Using
    End Sub

    <Fact>
    Public Sub MissingKeysAreSourceItemsWithoutTheirKeyAndTypeInTheDestination()
        Dim projectPk = NewProject(False, 1033, 1031)
        NewItem(projectPk, "Both", 1033)
        NewItem(projectPk, "Both", 1031)
        NewItem(projectPk, "OnlyEnglish", 1033)
        NewItem(projectPk, "OtherType", 1033, 7, MessageItemType.Message)
        NewItem(projectPk, "OtherType", 1031)
        Using items As New MessageItemsBO
            items.FillWithMissingKeys(projectPk, 1033, 1031)
            Assert.Equal({"OnlyEnglish", "OtherType"}, Keys(items, "msg_key"))
        End Using
    End Sub

    <Fact>
    Public Sub TotalsCountDistinctKeysAndRowsPerType()
        Dim projectPk = NewProject(False, 1033, 1031)
        NewItem(projectPk, "M", 1033, 1, MessageItemType.Message)
        NewItem(projectPk, "M", 1031, 1, MessageItemType.Message)
        NewItem(projectPk, "T", 1033)
        Dim totals = MessageItemsBO.GetItemTotalsByProject(projectPk).Rows(0)
        Assert.Equal({1, 2, 1, 1, 2, 3}, {"UniqueMessageCount", "TotalMessageCount", "UniqueTextValueCount", "TotalTextValueCount", "UniqueKeyCount", "TotalKeyCount"}.Select(Function(c) CInt(totals(c))).ToArray())
        Dim empty = MessageItemsBO.GetItemTotalsByProject(NewProject(False, 1033)).Rows(0)
        Assert.Equal(0, CInt(empty("TotalMessageCount")))
    End Sub

    <Fact>
    Public Sub MoveAndDeleteByKeyChangeOnlyTheNamedItems()
        Dim fromPk = NewProject(False, 1033, 1031)
        Dim toPk = NewProject(False, 1033)
        Dim moved = NewItem(fromPk, "Moved", 1033)
        NewItem(fromPk, "Gone", 1033)
        Dim kept = NewItem(fromPk, "Gone", 1031)
        MessageItemsBO.MoveItemToProject(moved, toPk)
        Using items As New MessageItemsBO
            items.DeleteByKeyAndLangauge(fromPk, 1033, "Gone")
            items.FillAll(fromPk)
            Assert.Equal({kept}, items.CurrentDataTable.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("msg_pk"))).ToArray())
            items.FillAll(toPk)
            Assert.Equal({"Moved"}, Keys(items, "msg_key"))
        End Using
    End Sub

    <Fact>
    Public Sub MessagesAndTitlesGiveTitlesOfMessagesAndTextsOfTextValues()
        Dim projectPk = NewProject(False, 1033)
        Dim message = NewItem(projectPk, "Msg", 1033, 1, MessageItemType.Message)
        Dim value = NewItem(projectPk, "Val", 1033, text:="Plain value")
        Using items As New MessageItemsBO
            Dim found = items.GetAllMessagesAndTitles({message, value})
            Assert.Equal(MessageItemType.Message, found(message).ItemType)
            Assert.Equal("Msg", found(message).MessageKey)
            Assert.Equal("Title", found(message).Text)
            Assert.Equal("Plain value", found(value).Text)
            Assert.Empty(items.GetAllMessagesAndTitles(New Integer() {}))
        End Using
    End Sub

    ''' <summary>A saved translation project of the project, English to German, with the given items.</summary>
    Private Shared Function NewTranslationProject(ByVal projectPk As Integer, ByVal ParamArray messagePks As Integer()) As Integer
        Using projects As New MessageTranslationProjectsBO, items As New MessageTranslationItemsBO
            items.ParentBusinessObject = projects
            projects.Add()
            projects.mtp_prj_pk = projectPk
            projects.mtp_title = UniqueName("Translation")
            projects.mtp_fromcodepage = 1033
            projects.mtp_tocodepage = 1031
            For Each pk In messagePks
                items.NewRow()
                items.mti_msg_pk = pk
            Next
            Assert.Equal(SaveUndoResult.Success, projects.Save())
            Assert.Equal(SaveUndoResult.Success, items.Save())
            Return projects.mtp_pk
        End Using
    End Function

    <Fact>
    Public Sub UntranslatedAreSourceItemsWhoseTargetStillHasTheSameText()
        Dim projectPk = NewProject(False, 1033, 1031)
        Dim same = NewItem(projectPk, "Same", 1033, text:="Hello")
        NewItem(projectPk, "Same", 1031, text:="Hello")
        NewItem(projectPk, "Done", 1033, text:="Yes")
        NewItem(projectPk, "Done", 1031, text:="Ja")
        NewItem(projectPk, "Missing", 1033, text:="No")
        Dim translationPk = NewTranslationProject(projectPk)
        Using items As New MessageItemsBO
            items.FillWithUntranslatedByMatchingSameText(translationPk)
            Assert.Equal({same}, items.CurrentDataTable.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("msg_pk"))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AnItemIsInAnExistingProjectOnlyWhenAnotherTranslationProjectHasIt()
        Dim projectPk = NewProject(False, 1033, 1031)
        Dim item = NewItem(projectPk, "Item", 1033)
        Dim first = NewTranslationProject(projectPk, item)
        Using items As New MessageTranslationItemsBO
            Assert.False(items.IsInExistingProject(item, first))
            Dim second = NewTranslationProject(projectPk)
            Assert.True(items.IsInExistingProject(item, second))
        End Using
    End Sub

    <Fact>
    Public Sub SearchMatchesTheChosenFieldsTypesAndLanguage()
        Dim projectPk = NewProject(False, 1033, 1031)
        NewItem(projectPk, "FindKey", 1033, 1, MessageItemType.Message)
        NewItem(projectPk, "Other", 1031, text:="text with find inside")
        NewItem(projectPk, "Plain", 1033, text:="100%")
        Using search As New MessagingSearchBO
            search.FillWithSearchCriteria(projectPk, "find", True, False, True, True, True, 0)
            Assert.Equal({"FindKey", "Other"}, Keys(search, "search_Key"))
            search.FillWithSearchCriteria(projectPk, "find", True, False, False, True, True, 0)
            Assert.Equal({"FindKey"}, Keys(search, "search_Key"))
            Assert.Equal(MessagingSearchType.Message, search.search_Type)
            search.FillWithSearchCriteria(projectPk, "find", True, False, True, False, True, 0)
            Assert.Equal({"Other"}, Keys(search, "search_Key"))
            search.FillWithSearchCriteria(projectPk, "find", True, False, True, True, True, 1033)
            Assert.Equal({"FindKey"}, Keys(search, "search_Key"))
            search.FillWithSearchCriteria(projectPk, "0%", False, False, True, True, True, 0)
            Assert.Equal({"Plain"}, Keys(search, "search_Key"))
        End Using
    End Sub

    <Fact>
    Public Sub PackageItemsAreReadWithTheirTargetLanguageAndSavedBack()
        Dim folder = NewFolder()
        Dim items As New DataTable("MessageItems")
        items.Columns.Add("msg_pk", GetType(Integer))
        items.Columns.Add("msg_key", GetType(String))
        items.Columns.Add("msg_new_text", GetType(String))
        items.Columns.Add("msg_new_complete", GetType(Boolean))
        items.Rows.Add(5, "Key", "", False)
        Dim project As New DataTable("MessageTranslationProjects")
        project.Columns.Add("mtp_tocodepage", GetType(Integer))
        project.Rows.Add(1031)
        items.WriteXml(Path.Combine(folder, "MessageItems.xml"), XmlWriteMode.WriteSchema, True)
        project.WriteXml(Path.Combine(folder, "MessageTranslationProject.xml"), XmlWriteMode.WriteSchema, True)
        Dim file = Path.Combine(folder, "Package.TPE")
        Using archive = ZipFile.Open(file, ZipArchiveMode.Create)
            archive.CreateEntryFromFile(Path.Combine(folder, "MessageItems.xml"), "MessageItems.xml")
            archive.CreateEntryFromFile(Path.Combine(folder, "MessageTranslationProject.xml"), "MessageTranslationProject.xml")
        End Using
        Using package As New MessageItemsForTranslationsBO
            package.PackageFile = file
            Assert.Equal(1031, package.LanguageToLocaleID)
            Assert.Equal("Key", package.msg_key)
            package.msg_new_text = "Schlüssel"
            package.msg_new_complete = True
            package.SavePackage()
            package.ClosePackage()
            Assert.Equal(0, package.Count)
        End Using
        Using again As New MessageItemsForTranslationsBO
            again.PackageFile = file
            Assert.Equal("Schlüssel", again.msg_new_text)
            Assert.True(again.msg_new_complete)
        End Using
    End Sub

End Class
