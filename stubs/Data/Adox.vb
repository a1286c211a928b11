' Stands in for ADOX (Microsoft ADO Ext. for DDL and Security) on the Jet provider: tables in the SQLite file.

Namespace ADOX
    Public Enum DataTypeEnum
        adInteger = 3
        adDouble = 5
        adDate = 7
        adVarWChar = 202
        adLongVarWChar = 203
        adLongVarBinary = 205
    End Enum

    Public Class Catalog
        Private Cs As String
        Public ReadOnly Property Tables As New Tables(Me)

        ' Takes an ADODB connection and uses its connection string.
        Public WriteOnly Property ActiveConnection As Object
            Set(ByVal value As Object)
                Cs = DirectCast(value, ADODB.Connection15).ConnectionString
            End Set
        End Property

        ' Makes a new, empty database file; like Jet it fails when the file exists.
        Public Function Create(ByVal cs As String) As Object
            Dim F = Store.JetPath(cs)
            If File.Exists(F) Then Throw New IOException("Database already exists.")
            Using c As New SqliteConnection("Data Source=" & F)
                c.Open()
            End Using
            Me.Cs = cs
            Return Nothing
        End Function

        Friend Function Exec(ByVal sql As String, ByVal ParamArray args() As Object) As Object
            Using cn As New OleDbConnection(Cs)
                cn.Open()
                Using c As New SqliteCommand(sql, cn.Db)
                    For Each a In args
                        c.Parameters.Add(New SqliteParameter With {.Value = a})
                    Next
                    Return c.ExecuteScalar()
                End Using
            End Using
        End Function
    End Class

    Public Class Tables
        Private ReadOnly Cat As Catalog
        Friend Sub New(ByVal c As Catalog)
            Cat = c
        End Sub

        ' A missing name throws, as ADOX does.
        Default Public ReadOnly Property Item(ByVal name As String) As Table
            Get
                Dim N = Cat.Exec("SELECT name FROM sqlite_master WHERE type='table' AND name=? COLLATE NOCASE", name)
                If N Is Nothing Then Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return New Table With {.Cat = Cat, .N = N}
            End Get
        End Property

        Public Sub Append(ByVal t As Table)
            Dim Key = t.Columns.FirstOrDefault(Function(c) True.Equals(c.Properties("AutoIncrement").Value))
            Dim Defs = t.Columns.Select(Function(c) "[" & c.Name & "] " & If(c Is Key, "INTEGER PRIMARY KEY AUTOINCREMENT",
                SqlType(c.Type) &
                If(True.Equals(c.Properties("Nullable").Value), "", " NOT NULL"))).ToList
            ' Only unique indexes turn into SQL here, and the PrimaryKey flag is ignored, since
            ' the key comes only from the AutoIncrement column; ADOX creates every appended index,
            ' unique or not, and makes a primary key from PrimaryKey.
            For Each i In t.Indexes.Where(Function(x) x.Unique AndAlso Not (x.Columns.Count = 1 AndAlso Key IsNot Nothing AndAlso x.Columns.First.Name = Key.Name))
                Defs.Add("UNIQUE (" & String.Join(",", i.Columns.Select(Function(c) "[" & c.Name & "]")) & ")")
            Next
            Cat.Exec("CREATE TABLE [" & t.Name & "] (" & String.Join(", ", Defs) & ")")
            t.Cat = Cat
        End Sub

        Private Shared Function SqlType(ByVal t As DataTypeEnum) As String
            Select Case t
                Case DataTypeEnum.adInteger : Return "INT"
                Case DataTypeEnum.adDouble : Return "DOUBLE"
                Case DataTypeEnum.adDate : Return "DATETIME"
                Case DataTypeEnum.adLongVarBinary : Return "BLOB"
                Case Else : Return "TEXT COLLATE NOCASE"
            End Select
        End Function
    End Class

    Public Class Table
        Friend Cat As Catalog
        Friend N As String
        Public Property ParentCatalog As Catalog
        Public ReadOnly Property Columns As New Columns
        Public ReadOnly Property Indexes As New Indexes

        ' Renaming a table of the catalog renames it in the database.
        Public Property Name As String
            Get
                Return N
            End Get
            Set(ByVal value As String)
                If Cat IsNot Nothing Then Cat.Exec("ALTER TABLE [" & N & "] RENAME TO [" & value & "]")
                N = value
            End Set
        End Property
    End Class

    Public Class Columns
        Inherits List(Of Column)
        ''' <summary>
        ''' The size argument is ignored in this stub; ADOX stores it as the new column's
        ''' DefinedSize.
        ''' </summary>
        Public Sub Append(ByVal name As String, Optional ByVal type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional ByVal size As Integer = 0)
            Add(New Column With {.Name = name, .Type = type})
        End Sub
        Default Public Shadows ReadOnly Property Item(ByVal name As String) As Column
            Get
                Return Find(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class Column
        Public Property Name As String
        Public Property Type As DataTypeEnum
        Public ReadOnly Property Properties As New Properties
    End Class

    Public Class Properties
        Private ReadOnly P As New Dictionary(Of String, [Property])(StringComparer.OrdinalIgnoreCase)
        Default Public ReadOnly Property Item(ByVal name As String) As [Property]
            Get
                If Not P.ContainsKey(name) Then P(name) = New [Property]
                Return P(name)
            End Get
        End Property
    End Class

    Public Class [Property]
        Public Property Value As Object
    End Class

    Public Class Index
        Public Property Name As String
        Public Property PrimaryKey As Boolean
        Public Property Unique As Boolean
        Public ReadOnly Property Columns As New Columns
    End Class

    Public Class Indexes
        Inherits List(Of Index)
        ''' <summary>
        ''' This only adds to the list, which Tables.Append reads; ADOX would also create the index
        ''' at once when the table is already in the catalog.
        ''' </summary>
        Public Sub Append(ByVal i As Index)
            Add(i)
        End Sub
    End Class
End Namespace
