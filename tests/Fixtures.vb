''' <summary>Rows the tests make on the real database, each under a name of its own.</summary>
Public Module Fixtures

    Public Function UniqueName(ByVal prefix As String) As String
        Return prefix & "_" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    Public Function NewFolder() As String
        Dim path = System.IO.Path.Combine(System.IO.Path.GetTempPath(), UniqueName("sfm"))
        Directory.CreateDirectory(path)
        Return path
    End Function

    ''' <summary>Saves a new project with the given languages (the first is the base) and returns its key.</summary>
    Public Function NewProject(ByVal includeCommon As Boolean, ByVal ParamArray codePages As Integer()) As Integer
        Using project As New MessageProjectsBO, languages As New MessageLanguagesBO
            languages.ParentBusinessObject = project
            project.Add()
            project.prj_title = UniqueName("Project")
            project.prj_outputpath = NewFolder()
            project.prj_includecommon = includeCommon
            For Each codePage In codePages
                languages.Add()
                languages.lng_codepage = codePage
            Next
            Assert.Equal(SaveUndoResult.Success, project.Save())
            Assert.Equal(SaveUndoResult.Success, languages.Save())
            Return project.prj_pk
        End Using
    End Function

    ''' <summary>Saves a new item and returns its key.</summary>
    Public Function NewItem(ByVal projectPk As Integer, ByVal key As String, ByVal language As Integer, Optional ByVal eventId As Integer = 0, Optional ByVal type As MessageItemType = MessageItemType.Text, Optional ByVal text As String = Nothing, Optional ByVal category As String = "", Optional ByVal title As String = "Title") As Integer
        Using items As New MessageItemsBO
            items.NewRow()
            items.msg_prj_pk = projectPk
            items.msg_type = type
            items.msg_key = key
            items.msg_language = language
            items.msg_text = If(text, "Text of " & key)
            items.msg_Category = category
            items.msg_title = title
            items.msg_event = eventId
            Assert.Equal(SaveUndoResult.Success, items.Save())
            Return items.msg_pk
        End Using
    End Function

    Public Function CommonRepository() As Integer
        Using projects As New MessageProjectsBO
            Return projects.GetCommonRepositoryPrimaryKey()
        End Using
    End Function

End Module

''' <summary>Tests on the database: the data source is set as the program's start sets it, from the tests' config.</summary>
Public MustInherit Class DatabaseTests

    Shared Sub New()
        ConnectionManager.AddRequiredDataSourceItem("", "SQL Connection", DataSourceTypeOptions.SqlDataSource, "StrataFrame", "")
        ConnectionManager.SetConnections()
    End Sub

End Class
