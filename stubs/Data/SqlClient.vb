' Stands in for System.Data.SqlClient as clsDbo uses it: the same SQLite store as the SQLOLEDB connections.
Namespace SqlClient
    Public Class SqlConnection
        Inherits OleDbConnection
        Public Sub New(ByVal cs As String)
            MyBase.New(cs)
        End Sub
    End Class

    Public Class SqlCommand
        Inherits OleDbCommand
        Public Sub New(ByVal sql As String, ByVal cn As SqlConnection)
            MyBase.New(sql, cn)
            Parameters = New SqlParameterCollection(MyBase.Parameters)
        End Sub
        Public Shadows ReadOnly Property Parameters As SqlParameterCollection
    End Class

    Public Class SqlParameterCollection
        Private ReadOnly Inner As OleDbParameterCollection
        Friend Sub New(ByVal p As OleDbParameterCollection)
            Inner = p
        End Sub
        ''' <summary>
        ''' The type argument is ignored here, unlike SqlClient, whose Add sets the parameter's
        ''' SqlDbType.
        ''' </summary>
        Public Function Add(ByVal name As String, ByVal type As SqlDbType, ByVal size As Integer) As OleDbParameter
            Return Inner.Add(New OleDbParameter(name, 0, size))
        End Function
    End Class
End Namespace
