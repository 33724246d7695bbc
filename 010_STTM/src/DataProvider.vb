Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' Reads and writes the program's data file. The file is an SQLite database here (the original's database, which
''' the connection string was written for, is not to be had); only the string's Data Source is used to find it.
''' </summary>
Public Class DataProvider
    Implements IDataAccess

    ''' <summary>
    ''' Full path of the data file, taken from the connection string once in the constructor and
    ''' used by every call.
    ''' </summary>
    Private mstrFileName As String

    Public Sub New(ByVal ConnectionString As String)

        ' Finds Data Source at the start or after a semicolon, case-insensitively; its value is
        ' either quoted or runs to the next semicolon.
        Dim m As Match = Regex.Match(ConnectionString, "(?:^|;)\s*Data Source\s*=\s*(""[^""]*""|[^;]*)", RegexOptions.IgnoreCase)
        ' Quotes are stripped and backslashes become the platform separator, so "data\sttm.db"
        ' becomes "data/sttm.db" on Linux.
        mstrFileName = m.Groups(1).Value.Trim().Trim(""""c).Replace("\"c, Path.DirectorySeparatorChar)

    End Sub

    Private Function OpenConnection() As SqliteConnection

        ' FailIfMissing makes Open throw when the file is absent, instead of creating an empty
        ' database.
        Dim cn As New SqliteConnection("Data Source=" & mstrFileName & ";Version=3;FailIfMissing=True")
        cn.Open()
        Return cn

    End Function

    ''' <summary>
    ''' Values fill the ? markers by position, in array order; Nothing adds no parameters.
    ''' </summary>
    Private Function CreateCommand(ByVal cn As SqliteConnection, ByVal Sql As String, ByVal Values() As Object) As SqliteCommand

        Dim cmd As New SqliteCommand(Sql, cn)
        If Not Values Is Nothing Then
            For Each Value As Object In Values
                cmd.Parameters.Add(New SqliteParameter(DbType.Object, Value))
            Next
        End If
        Return cmd

    End Function

    Public Function GetDataSet(ByVal Sql As String, Optional ByVal TableName As String = "TBL") As DataSet Implements IDataAccess.GetDataSet

        ' Passes Nothing for Values, so the SQL runs with no parameters.
        Return GetDataSet(Sql, Nothing, TableName)

    End Function

    ''' <summary>
    ''' Values fill the query's ? markers in their order.
    ''' </summary>
    Public Function GetDataSet(ByVal Sql As String, ByVal Values() As Object, Optional ByVal TableName As String = "TBL") As DataSet Implements IDataAccess.GetDataSet

        Dim ds As New DataSet
        Try
            ' Each call opens its own connection, and Using closes it even on error, so no
            ' connection is shared between calls.
            Using cn As SqliteConnection = OpenConnection()
                Using da As New SqliteDataAdapter(CreateCommand(cn, Sql, Values))
                    da.Fill(ds, TableName)
                End Using
            End Using
        Catch e As Exception
            ' Any failure, including failing to open, is wrapped together with the SQL text.
            Throw New STTMException("Error reading the data file.", "DataProvider", "GetDataSet", e, Sql)
        End Try
        Return ds

    End Function

    Public Function ExecuteScalar(ByVal Sql As String) As String Implements IDataAccess.ExecuteScalar

        Try
            Using cn As SqliteConnection = OpenConnection()
                Using cmd As SqliteCommand = CreateCommand(cn, Sql, Nothing)
                    Dim Result As Object = cmd.ExecuteScalar()
                    ' No rows and a NULL first column both give Nothing; otherwise the first
                    ' column of the first row is converted, so 42 gives "42".
                    If Result Is Nothing OrElse IsDBNull(Result) Then Return Nothing
                    Return CStr(Result)
                End Using
            End Using
        Catch e As Exception
            Throw New STTMException("Error reading the data file.", "DataProvider", "ExecuteScalar", e, Sql)
        End Try

    End Function

    Public Function ExecuteNonQuery(ByVal Sql As String) As Integer Implements IDataAccess.ExecuteNonQuery

        Try
            Using cn As SqliteConnection = OpenConnection()
                Using cmd As SqliteCommand = CreateCommand(cn, Sql, Nothing)
                    ' Returns the number of rows the statement changed.
                    Return cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch e As Exception
            Throw New STTMException("Error writing the data file.", "DataProvider", "ExecuteNonQuery", e, Sql)
        End Try

    End Function

End Class
