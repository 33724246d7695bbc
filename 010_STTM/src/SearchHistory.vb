''' <summary>
''' Declares a data-access contract for DataSet queries, which can take parameter values and a table
''' name that defaults to "TBL", for scalar results as strings and for affected-row counts, and an
''' attribute that stores one source string.
''' </summary>
Interface IDataAccess
	Function GetDataSet(ByVal Sql As String, Optional ByVal TableName As String = "TBL") As DataSet
	Function GetDataSet(ByVal Sql As String, ByVal Values() As Object, Optional ByVal TableName As String = "TBL") As DataSet
	Function ExecuteScalar(ByVal Sql As String) As String
	Function ExecuteNonQuery(ByVal Sql As String) As Integer
End Interface

<AttributeUsage(AttributeTargets.All)> _
Class InfoAttribute : Inherits Attribute
    Private Source As String
    Public Sub New(ByVal Source As String)
        Me.Source = Source
    End Sub
End Class
