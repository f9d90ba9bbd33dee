''' <summary>The rules of 002's business objects, on the real database.</summary>
Public Class BusinessObjectsTests
    Inherits DatabaseTests

    ''' <summary>
    ''' Turns each broken rule into "field: description", in the order the object reports them, so a
    ''' test can compare the whole list.
    ''' </summary>
    Private Shared Function Rules(ByVal bo As MicroFour.StrataFrame.Business.BusinessLayer) As String()
        Return bo.BrokenRules.Select(Function(r) r.FieldName & ": " & r.Description).ToArray()
    End Function

    <Fact>
    Public Sub ProjectTitleIsUniqueIgnoringCaseAndOutputFolderMustExist()
        Dim title = UniqueName("Unique")
        Using first As New MessageProjectsBO
            first.Add()
            first.prj_title = title
            first.prj_outputpath = NewFolder()
            Assert.Equal(SaveUndoResult.Success, first.Save())
            ' prj_type was never set, yet it reads 2 after a successful save.
            Assert.Equal(2, first.prj_type)
        End Using
        Using second As New MessageProjectsBO
            second.Add()
            second.prj_title = title.ToUpperInvariant()
            second.prj_outputpath = "/no/such/folder"
            ' The upper-cased copy of the title is rejected, so the name check ignores case. Both
            ' broken rules come back together, title first.
            Assert.Equal(SaveUndoResult.FailedValidation, second.Save())
            Assert.Equal({"prj_title: A project with the specified name already exists.", "prj_outputpath: The output path must be a valid folder location."}, Rules(second))
            ' Once both fields are corrected the same object saves, so the rules from the failed
            ' save do not block it.
            second.prj_title = title & "b"
            second.prj_outputpath = NewFolder()
            Assert.Equal(SaveUndoResult.Success, second.Save())
        End Using
    End Sub

    <Fact>
    Public Sub LanguageCodePageIsUniqueInProjectCountingAddedRows()
        Dim projectPk = NewProject(False, 1033)
        Using languages As New MessageLanguagesBO
            languages.FillByParentPrimaryKey(projectPk)
            languages.NewRow()
            languages.lng_prj_pk = projectPk
            ' NewProject created this project with code page 1033, so adding 1033 again breaks the
            ' rule.
            languages.lng_codepage = 1033
            Assert.Equal(SaveUndoResult.FailedValidation, languages.Save())
            Assert.Contains("lng_codepage: The specified language (code page) has already been established for the current project.", Rules(languages))
            languages.lng_codepage = 1031
            ' The first new row now holds 1031, and this second unsaved row also holds 1031, so
            ' the check counts rows not yet in the database too.
            languages.NewRow()
            languages.lng_prj_pk = projectPk
            languages.lng_codepage = 1031
            Assert.Equal(SaveUndoResult.FailedValidation, languages.Save())
            ' Both new rows are saved at once, 1031 and 3082.
            languages.lng_codepage = 3082
            Assert.Equal(SaveUndoResult.Success, languages.Save())
        End Using
        Using other As New MessageLanguagesBO
            Dim otherProject = NewProject(False, 1033)
            other.FillByParentPrimaryKey(otherProject)
            ' The other project still has only its own one language; the rows added above went to
            ' projectPk alone.
            Assert.Equal(1, other.Count)
        End Using
    End Sub

    <Fact>
    Public Sub BeforeSaveSetsIsoLanguageAndOneBaseLanguagePerIsoLanguage()
        Dim projectPk = NewProject(False, 1033, 2057, 1031)
        Using languages As New MessageLanguagesBO
            languages.FillByParentPrimaryKey(projectPk)
            ' Rows are keyed by code page; ToDictionary would throw on a repeated code page, which
            ' the uniqueness rule rules out.
            Dim rows = languages.CurrentDataTable.Rows.Cast(Of DataRow)().ToDictionary(Function(r) CInt(r("lng_codepage")))
            Assert.Equal("eng", rows(2057)("lng_isolanguage"))
            Assert.Equal("deu", rows(1031)("lng_isolanguage"))
            ' 1033 and 2057 share the ISO language "eng", and only 1033 is marked base; 1031,
            ' alone for "deu", is base as well.
            Assert.True(CBool(rows(1033)("lng_baselanguage")))
            Assert.False(CBool(rows(2057)("lng_baselanguage")))
            Assert.True(CBool(rows(1031)("lng_baselanguage")))
            languages.SeekToPrimaryKey(rows(1033)("lng_pk"))
            languages.lng_yes = "Yes"
            ' Saving 1033 after editing another field keeps its code page and passes, even though
            ' it is already the base for "eng".
            Assert.Equal(SaveUndoResult.Success, languages.Save())
            Assert.Equal(1033, languages.lng_codepage)
            languages.SeekToPrimaryKey(rows(2057)("lng_pk"))
            languages.lng_baselanguage = True
            Assert.Equal(SaveUndoResult.FailedValidation, languages.Save())
            Assert.Equal({"lng_baselanguage: A base language has already been selected for the specified ISO language."}, Rules(languages))
        End Using
        ' Both 1031 and 1033 are base languages here, and the call returns 1031: the lower code
        ' page, not the first one added.
        Assert.Equal(1031, New MessageLanguagesBO().GetFirstBaseLanguageCodePage(projectPk))
    End Sub

    <Fact>
    Public Sub ItemKeyIsUniquePerLanguageAcrossProjectAndCommonRepository()
        Dim projectPk = NewProject(False, 1033)
        Dim otherPk = NewProject(False, 1033)
        Dim key = UniqueName("Key")
        Dim commonKey = UniqueName("Common")
        NewItem(projectPk, key, 1033)
        NewItem(CommonRepository(), commonKey, 1033)
        Using items As New MessageItemsBO
            items.FillAll(projectPk)
            For Each candidate In {key, commonKey}
                items.NewRow()
                items.msg_prj_pk = projectPk
                items.msg_type = MessageItemType.Text
                items.msg_key = candidate
                items.msg_text = "x"
                ' With msg_language left unset the save clashes with the 1033 items. This holds
                ' both for the project's own key and for the key in the common repository.
                Assert.Equal(SaveUndoResult.FailedValidation, items.Save())
                Assert.Equal({"msg_key: A key with this name already exists."}, Rules(items))
                ' Moving the same key to language 1031 removes the clash, so a key is unique only
                ' within one language.
                items.msg_language = 1031
                Assert.Equal(SaveUndoResult.Success, items.Save())
            Next
        End Using
        NewItem(otherPk, key, 1033)
        Using repository As New MessageItemsBO
            repository.NewRow()
            repository.msg_prj_pk = CommonRepository()
            repository.msg_type = MessageItemType.Text
            repository.msg_key = key
            repository.msg_text = "x"
            ' The key now exists in two projects, and a repository item may not take it for the
            ' same language.
            Assert.Equal(SaveUndoResult.FailedValidation, repository.Save())
        End Using
    End Sub

    <Fact>
    Public Sub MessageEventIdIsRequiredUniqueAndNextIsOneAboveTheHighest()
        Dim projectPk = NewProject(False, 1033)
        Using items As New MessageItemsBO
            items.NewRow()
            items.msg_prj_pk = projectPk
            Dim nextId = items.GetNextEventID()
            NewItem(projectPk, UniqueName("First"), 1033, nextId + 10, MessageItemType.Message)
            ' The next ID is one above the highest in use, not the next free number. If nextId is
            ' 5, an item at 15 makes it 16.
            Assert.Equal(nextId + 11, items.GetNextEventID())
            items.msg_type = MessageItemType.Message
            items.msg_key = UniqueName("Second")
            items.msg_text = "x"
            items.msg_function = MessageFunction.CustomButtons
            Assert.Equal(SaveUndoResult.FailedValidation, items.Save())
            ' The missing event ID and the missing custom buttons are both reported, in this
            ' order.
            Assert.Equal({"msg_event: Event ID is a required field.", "msg_custombuttons: When using a custom function type, the buttons must be specified."}, Rules(items))
            items.msg_event = nextId + 10
            items.msg_custombuttons = "A;B"
            Assert.Equal(SaveUndoResult.FailedValidation, items.Save())
            Assert.Equal({"msg_event: An event ID with this value already exists."}, Rules(items))
            items.msg_type = MessageItemType.Text
            ' Changing the type to Text lets the duplicate event ID save, so the event rules apply
            ' only to Message items.
            Assert.Equal(SaveUndoResult.Success, items.Save())
        End Using
    End Sub

End Class
