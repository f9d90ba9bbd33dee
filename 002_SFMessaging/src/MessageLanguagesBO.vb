' Loads, copies and validates a project's message-language rows, keeping each code page unique
' within a project and allowing one base-flagged row per ISO language name. GetCodePageCount adds
' a database count to the unsaved added rows in memory, while GetBaseLanguageCount checks only the
' in-memory table. Before saving, every row's ISO name is derived from its code page, and a row is
' flagged as base when its language has none. The per-row rules check calls both counts.
Imports MicroFour.StrataFrame.Messaging

Partial Public Class MessageLanguagesBO

#Region " Public Methods "

    Public Sub FillByParentPrimaryKey(ByVal ProjectPK As Integer)
        ' Rows are ordered by ISO language, then code page, the same order that
        ' CopyFromMessageLanguages reapplies as its Sort.
        FillDataTable("SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " WHERE lng_prj_pk = " & ProjectPK.ToString & " ORDER BY lng_isolanguage, lng_codepage")
    End Sub

    Public Sub CopyFromMessageLanguages(ByVal OtherBO As MessageLanguagesBO)
        ' The copy replaces all current rows, so the sort is set again afterward to match the
        ' order FillByParentPrimaryKey produces.
        Me.CopyDataFrom(OtherBO, MicroFour.StrataFrame.Business.BusinessCloneDataType.ClearAndFillFromCompleteTable)
        Me.Sort = "lng_isolanguage,lng_codepage"
    End Sub

    Public Function GetCodePageCount(ByVal CodePage As Integer) As Integer
        Dim rowsCount As Integer
        Dim sqlcmd As New SqlClient.SqlCommand
        rowsCount = 0
        sqlcmd.Parameters.Add("@lng_codepage", SqlDbType.Int)
        sqlcmd.Parameters.Add("@lng_pk", SqlDbType.Int)
        sqlcmd.Parameters.Add("@lng_prj_pk", SqlDbType.Int)
        ' Excluding the current row's key keeps a saved row from counting itself as a duplicate.
        sqlcmd.CommandText = "SELECT Count(*) FROM " & Me.TableNameAndSchema & " WHERE lng_pk != @lng_pk AND lng_prj_pk = @lng_prj_pk AND lng_codepage = @lng_codepage"
        sqlcmd.Parameters("@lng_codepage").Value = CodePage
        sqlcmd.Parameters("@lng_pk").Value = Me.lng_pk
        sqlcmd.Parameters("@lng_prj_pk").Value = Me.lng_prj_pk
        rowsCount = CType(Me.ExecuteScalar(sqlcmd), Integer)
        ' The query cannot see unsaved rows, so added rows in memory with the same code page are
        ' counted too. For example, one saved match plus one new match returns 2.
        For Each modifiedDataRow As Data.DataRow In Me.CurrentDataTable.Select("lng_pk<>" & Me.lng_pk.ToString & " AND lng_codepage=" & CodePage.ToString)
            If modifiedDataRow.RowState = DataRowState.Added Then
                rowsCount = rowsCount + 1
            End If
        Next
        Return rowsCount
    End Function

    Public Function GetBaseLanguageCount(ByVal CodePage As Integer, Optional ByVal ExcludeSelf As Boolean = True)
        Dim rowsCount As Integer = 0
        ' Uniqueness is checked by ISO name, so code pages that map to the same name share one
        ' base slot.
        Dim languageName As String = MessagingBasics.GetISOLanguageName(CodePage)
        Dim filterExpression As String

        If ExcludeSelf Then
            filterExpression = "lng_pk<>" & Me.lng_pk.ToString & " AND lng_baselanguage=1 AND lng_isolanguage='" & languageName & "'"
        Else
            filterExpression = "lng_baselanguage=1 AND lng_isolanguage='" & languageName & "'"
        End If

        For Each modifiedDataRow As Data.DataRow In Me.CurrentDataTable.Select(filterExpression)
            If modifiedDataRow.RowState <> DataRowState.Deleted Then
                rowsCount = rowsCount + 1
            End If
        Next
        Return rowsCount
    End Function

    Public Function GetFirstBaseLanguageCodePage(ByVal ProjectPK As Integer) As Integer
        ' The first code page in sorted order is returned, or the default when the project has no
        ' base row.
        Dim languagesTable As DataTable = Me.GetDataTable("SELECT DISTINCT lng_isolanguage, lng_codepage FROM MessageLanguages WHERE lng_baselanguage=1 AND lng_prj_pk=" & ProjectPK.ToString & " ORDER BY lng_isolanguage, lng_codepage")
        Dim firstCodePage As Integer = 1033
        If languagesTable.Rows.Count > 0 Then
            firstCodePage = CInt(languagesTable.Rows(0)("lng_codepage"))
        End If
        languagesTable.Dispose()
        Return firstCodePage
    End Function

#End Region

#Region " Event handlers "

    Private Sub MessageLanguagesBO_BeforeSave(ByVal e As MicroFour.StrataFrame.Data.BeforeSaveUndoEventArgs) Handles Me.BeforeSave
        ' The loop moves the cursor, so the position is restored at the end.
        Dim rowIndex As Int32 = CurrentRowIndex
        If MoveFirst() Then
            Do
                lng_isolanguage = MessagingBasics.GetISOLanguageName(lng_codepage)
                ' Passing False counts the row itself. Of two rows sharing a language with no
                ' base, the first is flagged, and the second then sees a count of 1 and stays
                ' unflagged.
                If GetBaseLanguageCount(lng_codepage, False) = 0 Then
                    ' Marking an unchanged row as modified makes the new flag get saved.
                    If (CurrentRow.RowState = DataRowState.Unchanged) Then
                        CurrentRow.SetModified()
                    End If
                    lng_baselanguage = True
                End If
            Loop While MoveNext
        End If
        MoveAbsolute(rowIndex)
    End Sub

    Private Sub MessageLanguagesBO_CheckRulesOnCurrentRow(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs) Handles Me.CheckRulesOnCurrentRow
        If GetCodePageCount(lng_codepage) > 0 Then
            AddBrokenRule("lng_codepage", "The specified language (code page) has already been established for the current project.")
        End If
        ' ExcludeSelf defaults to True, so a base row conflicts only with another base row.
        If (lng_baselanguage AndAlso GetBaseLanguageCount(lng_codepage) > 0) Then
            AddBrokenRule("lng_baselanguage", "A base language has already been selected for the specified ISO language.")
        End If
    End Sub

    Private Sub MessageLanguagesBO_SetDefaultValues() Handles Me.SetDefaultValues
        lng_codepage = 1033
        lng_isolanguage = "eng"
        lng_yes = "Yes"
        lng_no = "No"
        lng_retry = "Retry"
        lng_cancel = "Cancel"
        lng_created = Now
    End Sub

#End Region
End Class
