' Stands in for System.Data.OleDb (Jet 4.0 and SQLOLEDB providers): the data lives in SQLite files (see README).

Public Enum OleDbType
    [Integer] = 3
    Binary = 128
End Enum

Public Class OleDbConnection
    Implements IDisposable
    Public Property ConnectionString As String = ""
    Friend Db As SqliteConnection
    Friend Server As String = ""
    Friend Schema As List(Of String())

    Public Sub New()
    End Sub
    Public Sub New(ByVal cs As String)
        ConnectionString = cs
    End Sub

    Public Sub Open()
        If Db IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
        Db = Store.Connect(ConnectionString, Server)
    End Sub

    Public Sub Close()
        If Db Is Nothing Then Return
        Db.Close()
        Db.Dispose()
        Db = Nothing
        Schema = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
    End Sub

    ' Table, name and declared type of every column, for telling string + from arithmetic + and for ORDER BY.
    Friend Function Columns() As List(Of String())
        If Schema IsNot Nothing Then Return Schema
        Schema = New List(Of String())
        Dim Tabs As New List(Of String)
        Using c As New SqliteCommand("SELECT name FROM sqlite_master WHERE type='table'", Db), r = c.ExecuteReader()
            While r.Read() : Tabs.Add(r.GetString(0)) : End While
        End Using
        For Each T In Tabs
            Using c As New SqliteCommand("PRAGMA table_info(""" & T.Replace("""", """""") & """)", Db), r = c.ExecuteReader()
                While r.Read()
                    Schema.Add({T, r("name").ToString, r("type").ToString.ToUpper})
                End While
            End Using
        Next
        Return Schema
    End Function
End Class

Public Class OleDbParameter
    Public Property ParameterName As String
    Public Property Value As Object
    ''' <summary>
    ''' The type and size arguments are ignored in this stub, unlike OleDbParameter, which keeps
    ''' them as OleDbType and Size.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal type As OleDbType, ByVal size As Integer)
        ParameterName = name
    End Sub
End Class

Public Class OleDbParameterCollection
    Inherits List(Of OleDbParameter)
    Public Shadows Function Add(ByVal p As OleDbParameter) As OleDbParameter
        MyBase.Add(p)
        Return p
    End Function
    Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
        Return Add(New OleDbParameter(name, 0, 0) With {.Value = value})
    End Function
End Class

Public Class OleDbCommand
    Implements IDisposable
    Public Property CommandText As String
    Public Property CommandType As CommandType = CommandType.Text
    Public Property Connection As OleDbConnection
    Public ReadOnly Property Parameters As New OleDbParameterCollection

    Public Sub New(ByVal sql As String, ByVal cnn As OleDbConnection)
        CommandText = sql
        Connection = cnn
    End Sub

    ' Runs the statement after rewriting it for SQLite; readers get all rows at once, so they outlive the command.
    Private Function Run(ByVal query As Boolean) As Object
        If Connection Is Nothing OrElse Connection.Db Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
        Dim x = SqlText.Translate(CommandText, Connection)
        If x.CreateDb IsNot Nothing Then
            Store.CreateDb(Connection.Server, x.CreateDb)
            Return -1
        End If
        If x.Sql Is Nothing Then Return If(query, CObj(New OleDbDataReader()), 0)
        Using c As New SqliteCommand(x.Sql, Connection.Db)
            For Each p In Parameters
                c.Parameters.Add(New SqliteParameter With {.Value = If(p.Value, DBNull.Value)})
            Next
            If x.Ddl Then Connection.Schema = Nothing
            If query Then Return New OleDbDataReader(c.ExecuteReader(), x.Aliases)
            Return c.ExecuteNonQuery()
        End Using
    End Function

    Public Function ExecuteReader() As OleDbDataReader
        Return Run(True)
    End Function
    Public Function ExecuteNonQuery() As Integer
        Return Run(False)
    End Function
    Public Function ExecuteScalar() As Object
        Dim r As OleDbDataReader = Run(True)
        Return If(r.Read(), r(0), Nothing)
    End Function
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class OleDbDataReader
    Implements IDisposable
    Private Names() As String = {}
    Private Types() As Type = {}
    Private Rows As New List(Of Object())
    Private Pos As Integer = -1

    Friend Sub New()
    End Sub

    Friend Sub New(ByVal r As SqliteDataReader, ByVal Aliases As Dictionary(Of String, String))
        Dim n = r.FieldCount
        ReDim Names(n - 1), Types(n - 1)
        For i = 0 To n - 1
            Names(i) = r.GetName(i)
            If r.GetDataTypeName(i) <> "" Then Types(i) = Num(r.GetFieldType(i))
        Next
        ' Jet names a column that appears twice alias.column (A.*, J.* gives A.Job_ID and J.Job_ID).
        Dim Schema As DataTable = Nothing
        For i = 0 To n - 1
            Dim Nm = r.GetName(i)
            If Enumerable.Range(0, n).Count(Function(k) String.Equals(r.GetName(k), Nm, StringComparison.OrdinalIgnoreCase)) > 1 Then
                If Schema Is Nothing Then Schema = r.GetSchemaTable()
                Dim T = Schema.Rows(i)("BaseTableName").ToString
                Dim A As String = Nothing
                Names(i) = If(T = "", "Expr" & i, If(Aliases.TryGetValue(T, A), A, T) & "." & Nm)
            End If
        Next
        While r.Read()
            Dim Row(n - 1) As Object
            For i = 0 To n - 1
                Row(i) = Value(r, i)
            Next
            Rows.Add(Row)
        End While
        r.Close()
    End Sub

    ' Jet gives Int32 for integers, counts and autonumbers.
    Private Shared Function Num(ByVal t As Type) As Type
        Return If(t Is GetType(Long), GetType(Integer), t)
    End Function

    Private Shared Function Value(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
        If r.IsDBNull(i) Then Return DBNull.Value
        Dim v As Object
        Try
            v = r.GetValue(i)
        Catch ex As FormatException
            Return DBNull.Value
        End Try
        If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
        Return v
    End Function

    Public ReadOnly Property HasRows As Boolean
        Get
            Return Rows.Count > 0
        End Get
    End Property

    Public Function Read() As Boolean
        Pos += 1
        Return Pos < Rows.Count
    End Function

    Default Public ReadOnly Property Item(ByVal i As Integer) As Object
        Get
            ' Before the first Read or after the last row this throws ArgumentOutOfRangeException;
            ' the real reader throws InvalidOperationException because no data exists for the row.
            Return Rows(Pos)(i)
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal name As String) As Object
        Get
            Dim i = Array.FindIndex(Names, Function(s) String.Equals(s, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return Rows(Pos)(i)
        End Get
    End Property

    ''' <summary>
    ''' Closing does nothing here, so Read and Item still work afterwards; the real reader throws
    ''' InvalidOperationException once it is closed.
    ''' </summary>
    Public Sub Close()
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    ' Fills a DataTable as Jet's adapter does: declared column types, else the type of the values.
    Friend Function Fill(ByVal t As DataTable) As Integer
        ' Columns are made only for a table that has none, and rows go in by position; the real
        ' adapter matches columns by name and adds any that are missing.
        If t.Columns.Count = 0 Then
            For i = 0 To Names.Length - 1
                Dim Ty = Types(i)
                If Ty Is Nothing Then
                    For Each Row In Rows
                        If IsDBNull(Row(i)) Then Continue For
                        Dim Vt = Row(i).GetType
                        If Ty Is Nothing Then
                            Ty = Vt
                        ElseIf Ty IsNot Vt Then
                            Ty = If({Ty, Vt}.All(Function(x) x Is GetType(Integer) OrElse x Is GetType(Double)), GetType(Double), GetType(Object))
                        End If
                    Next
                End If
                t.Columns.Add(Names(i), If(Ty, GetType(String)))
            Next
        End If
        For Each Row In Rows
            ' Rows added this way stay in the Added state, whereas the real adapter accepts
            ' changes during Fill and leaves them Unchanged.
            t.Rows.Add(Row)
        Next
        Return Rows.Count
    End Function
End Class

Public Class OleDbDataAdapter
    Implements IDisposable
    Public Property SelectCommand As OleDbCommand

    Public Sub New()
    End Sub
    Public Sub New(ByVal sql As String, ByVal cnn As OleDbConnection)
        SelectCommand = New OleDbCommand(sql, cnn)
    End Sub

    ' Like the real adapter, opens a closed connection for the query and closes it again.
    Private Function Reader() As OleDbDataReader
        Dim c = SelectCommand.Connection
        If c.Db IsNot Nothing Then Return SelectCommand.ExecuteReader()
        c.Open()
        Try
            Return SelectCommand.ExecuteReader()
        Finally
            c.Close()
        End Try
    End Function

    Public Function Fill(ByVal ds As DataSet, ByVal name As String) As Integer
        Dim t = If(ds.Tables(name), ds.Tables.Add(name))
        Return Reader().Fill(t)
    End Function
    Public Function Fill(ByVal ds As DataSet) As Integer
        Return Fill(ds, "Table")
    End Function
    Public Function Fill(ByVal t As DataTable) As Integer
        Return Reader().Fill(t)
    End Function
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
