' Stand-in for the application framework's data layer (MicroFour.StrataFrame.Data). The business
' objects build SqlClient commands for SQL Server; this layer runs the same text, command type,
' parameter names and values on MariaDB through MySqlConnector.
Imports System.Data.Common
Imports MySqlConnector

Namespace MicroFour.StrataFrame.Data

    Public Enum SaveUndoResult
        Success = 0
        FailedValidation = 1
    End Enum

    Public Enum ConcurrencyTypeOptions
        None
        OptimisticAllFields
    End Enum

    Public Enum DataSourceTypeOptions
        SqlDataSource
    End Enum

    Public Class BeforeSaveUndoEventArgs
        Inherits EventArgs
    End Class

    Public Class AfterSaveUndoEventArgs
        Inherits EventArgs
    End Class

    Public Class AfterSaveUndoByFormEventArgs
        Inherits EventArgs
        Public Property SaveUndoResult As SaveUndoResult
    End Class

    ''' <summary>
    ''' Runs commands against the data source that a business object names by its Database key,
    ''' with the connection string that ConnectionManager set for that key.
    ''' </summary>
    Public NotInheritable Class DataLayer

        Private Sub New()
        End Sub

        Public Shared ReadOnly DataSources As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Shared Function GetConnectionString(ByVal key As String) As String
            If Not DataSources.ContainsKey(key) Then Throw New InvalidOperationException("No connection string is set for the data source " & key & ".")
            Return DataSources(key)
        End Function

        Public Shared Function OpenConnection(ByVal key As String) As MySqlConnection
            Dim conn As New MySqlConnection(GetConnectionString(key))
            conn.Open()
            Return conn
        End Function

        ''' <summary>Copies a command built for SQL Server into one for MariaDB on an open connection.</summary>
        Public Shared Function Translate(ByVal source As DbCommand, ByVal conn As MySqlConnection) As MySqlCommand
            Dim cmd As New MySqlCommand(source.CommandText, conn)
            cmd.CommandType = source.CommandType
            For Each p As DbParameter In source.Parameters
                cmd.Parameters.AddWithValue(p.ParameterName, If(p.Value, DBNull.Value))
            Next
            Return cmd
        End Function

        Public Shared Function ExecuteScalar(ByVal key As String, ByVal cmd As DbCommand) As Object
            Using conn = OpenConnection(key), my = Translate(cmd, conn)
                Return my.ExecuteScalar()
            End Using
        End Function

        Public Shared Function ExecuteNonQuery(ByVal key As String, ByVal cmd As DbCommand) As Integer
            Using conn = OpenConnection(key), my = Translate(cmd, conn)
                Return my.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Runs the command and returns one table per result set, in order.</summary>
        Public Shared Function GetDataTables(ByVal key As String, ByVal cmd As DbCommand) As List(Of DataTable)
            Dim tables As New List(Of DataTable)
            Using conn = OpenConnection(key), my = Translate(cmd, conn), reader = my.ExecuteReader()
                Do
                    tables.Add(ReadTable(reader))
                Loop While reader.NextResult()
            End Using
            Return tables
        End Function

        ''' <summary>Plain columns (no keys, no read-only flags) so rows can be edited and keys written back.</summary>
        Private Shared Function ReadTable(ByVal reader As DbDataReader) As DataTable
            Dim table As New DataTable()
            For i = 0 To reader.FieldCount - 1
                table.Columns.Add(reader.GetName(i), reader.GetFieldType(i))
            Next
            Dim values(reader.FieldCount - 1) As Object
            table.BeginLoadData()
            While reader.Read()
                reader.GetValues(values)
                table.LoadDataRow(values, True)
            End While
            table.EndLoadData()
            Return table
        End Function

        Public Shared Function CreateCommand(ByVal sql As String) As DbCommand
            Return New System.Data.SqlClient.SqlCommand(sql)
        End Function

    End Class

    ''' <summary>
    ''' The program's data sources: each key a business object names ("StrataFrame") maps to a
    ''' connection string, kept in the program's config file under the same name.
    ''' </summary>
    Partial Public NotInheritable Class ConnectionManager

        Private Sub New()
        End Sub

        Public Shared Property ApplicationKey As String = ""
        Public Shared Property ApplicationDefaultTitle As String = ""
        Public Shared Property ApplicationDefaultDescription As String = ""

    End Class

End Namespace
