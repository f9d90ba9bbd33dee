''' <summary>
''' The kind of item a search result is (the msg_type it was found with).
''' </summary>
Public Enum MessagingSearchType
    ''' <summary>
    ''' These values are the stored msg_type numbers: FillWithSearchCriteria writes them into its IN
    ''' list as integers, so Message must stay 1 and TextItem must stay 2.
    ''' </summary>
    Message = 1
    TextItem = 2
End Enum

''' <summary>
''' Search results over a project's message items: one row per item found, in the search_* columns.
''' </summary>
Public Class MessagingSearchBO
    Inherits MicroFour.StrataFrame.Business.BusinessLayer

    ''' <summary>
    ''' Holds the alias of msg_pk, so the business layer keys result rows by the renamed column
    ''' rather than by the table's own field.
    ''' </summary>
    Private Shared _PrimaryKeyFields() As String = {"search_PrimaryKey"}

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyBase.New()
        ' Adding itself to the container lets the container own this object; a Nothing container
        ' throws here.
        Container.Add(Me)
    End Sub

    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            ' Every column is renamed to a search_ alias matching the columns of
            ' CreateTableSchema; FillWithSearchCriteria also uses this string as its SELECT list.
            Return "msg_pk AS search_PrimaryKey, msg_type AS search_Type, msg_key AS search_Key, msg_title AS search_Title, msg_text AS search_Text, msg_language AS search_Language"
        End Get
    End Property

    Public Overrides ReadOnly Property Database() As String
        Get
            Return "StrataFrame"
        End Get
    End Property

    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property

    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "MessageItems"
        End Get
    End Property

    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property

    Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
        ' The names and types must match the aliases in AllFieldNames, or filled rows will not
        ' line up with these columns.
        Return New DataColumn() {New DataColumn("search_PrimaryKey", GetType(Integer)), New DataColumn("search_Type", GetType(Integer)), _
                                 New DataColumn("search_Key", GetType(String)), New DataColumn("search_Title", GetType(String)), _
                                 New DataColumn("search_Text", GetType(String)), New DataColumn("search_Language", GetType(Integer))}
    End Function

    Public ReadOnly Property search_PrimaryKey() As Integer
        Get
            Return CType(CurrentRow("search_PrimaryKey"), Integer)
        End Get
    End Property

    Public ReadOnly Property search_Type() As MessagingSearchType
        Get
            ' The stored integer is cast as it is, so a msg_type outside 1 and 2 comes back as an
            ' unnamed enum value.
            Return CType(CurrentRow("search_Type"), MessagingSearchType)
        End Get
    End Property

    Public ReadOnly Property search_Text() As String
        Get
            Return CType(CurrentRow("search_Text"), String)
        End Get
    End Property

    Public ReadOnly Property search_Language() As Integer
        Get
            Return CType(CurrentRow("search_Language"), Integer)
        End Get
    End Property

    ''' <summary>
    ''' Finds the project's items whose key, title or text (each when asked for) contains the text,
    ''' among messages and/or text values, in one language or in all (Language 0).
    ''' </summary>
    Public Sub FillWithSearchCriteria(ByVal ProjectPK As Integer, ByVal SearchText As String, ByVal KeyNames As Boolean, ByVal MessageTitles As Boolean, _
                                      ByVal TextAreas As Boolean, ByVal Messages As Boolean, ByVal TextValues As Boolean, ByVal Language As Integer)
        Dim cmd As New System.Data.SqlClient.SqlCommand
        Dim fields As New List(Of String)
        Dim types As New List(Of String)
        ' Each chosen field adds one LIKE test, and ESCAPE '!' makes ! the escape character for
        ' the pattern built below.
        If KeyNames Then fields.Add("msg_key LIKE @pattern ESCAPE '!'")
        If MessageTitles Then fields.Add("msg_title LIKE @pattern ESCAPE '!'")
        If TextAreas Then fields.Add("msg_text LIKE @pattern ESCAPE '!'")
        If Messages Then types.Add(CInt(MessagingSearchType.Message).ToString)
        If TextValues Then types.Add(CInt(MessagingSearchType.TextItem).ToString)
        ' With no field chosen, "1 = 0" keeps the OR group valid SQL and matches no row.
        If fields.Count = 0 Then fields.Add("1 = 0")
        ' With no type chosen, "0" keeps the IN list valid and matches neither enum value.
        If types.Count = 0 Then types.Add("0")
        ' Only fixed strings and enum numbers are joined into the text; the search text reaches
        ' the query only through @pattern. For example, KeyNames with Messages gives "(msg_key
        ' LIKE @pattern ESCAPE '!') AND msg_type IN (1)".
        cmd.CommandText = "SELECT " & AllFieldNames & " FROM " & TableNameAndSchema & " WHERE msg_prj_pk = @msg_prj_pk AND (" & String.Join(" OR ", fields) & ")" & _
            " AND msg_type IN (" & String.Join(",", types) & ")"
        ' Language 0 means all languages, so the filter is left out. @msg_language is still added
        ' below but is used only here.
        If Language <> 0 Then cmd.CommandText &= " AND msg_language = @msg_language"
        cmd.CommandText &= " ORDER BY msg_key, msg_language"
        cmd.Parameters.Add("@msg_prj_pk", SqlDbType.Int).Value = ProjectPK
        ' ! is doubled first so the escapes added next are not doubled again. For example, "50%_a"
        ' becomes "%50!%!_a%", which matches the literal text anywhere in the field. A Nothing
        ' SearchText throws.
        cmd.Parameters.Add("@pattern", SqlDbType.NVarChar).Value = "%" & SearchText.Replace("!", "!!").Replace("%", "!%").Replace("_", "!_").Replace("[", "![") & "%"
        cmd.Parameters.Add("@msg_language", SqlDbType.Int).Value = Language
        FillDataTable(cmd)
    End Sub

End Class
