' Stands in for the Jet and SQL Server storage: where each database's SQLite file lives (see README).

Friend Module Store
    Friend Const RootVariable As String = "WORKSCHED_SQLSERVER_ROOT"

    Sub New()
        SqliteFunction.RegisterFunction(GetType(VbFormat))
        SqliteFunction.RegisterFunction(GetType(VbCDate))
        SqliteFunction.RegisterFunction(GetType(SsConvert))
    End Sub

    ' The value of the first of keys found in a connection string, or "".
    Friend Function Part(ByVal cs As String, ByVal ParamArray keys() As String) As String
        For Each k In keys
            For Each p In cs.Split(";"c)
                Dim i = p.IndexOf("="c)
                If i > 0 AndAlso String.Equals(p.Substring(0, i).Trim, k, StringComparison.OrdinalIgnoreCase) Then Return p.Substring(i + 1).Trim
            Next
        Next
        Return ""
    End Function

    Friend Function ServerFolder(ByVal server As String) As String
        Dim Root = Environment.GetEnvironmentVariable(RootVariable)
        If String.IsNullOrEmpty(Root) Then Root = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".worksched", "sqlserver")
        Dim Name = server.Trim.ToLowerInvariant
        For Each c In Path.GetInvalidFileNameChars().Concat({"\"c, "/"c, ":"c})
            Name = Name.Replace(c, "_"c)
        Next
        Return Path.Combine(Root, If(Name = "", "(local)", Name))
    End Function

    ' The files of a server's databases, one per name; names compare case-insensitively as SQL Server's do.
    Friend Function Databases(ByVal server As String) As String()
        Dim F = ServerFolder(server)
        If Not Directory.Exists(F) Then Return {}
        Return Directory.GetFiles(F, "*.sqlite")
    End Function

    Friend Sub CreateDb(ByVal server As String, ByVal name As String)
        If Databases(server).Any(Function(f) String.Equals(Path.GetFileNameWithoutExtension(f), name, StringComparison.OrdinalIgnoreCase)) Then
            Throw New Exception("Database '" & name & "' already exists. Choose a different database name.")
        End If
        Directory.CreateDirectory(ServerFolder(server))
        Using c As New SqliteConnection("Data Source=" & Path.Combine(ServerFolder(server), name & ".sqlite"))
            c.Open()
        End Using
    End Sub

    ' The file of a Jet connection string; the program writes Windows paths.
    Friend Function JetPath(ByVal cs As String) As String
        Dim F = Part(cs, "Data Source")
        Return If(Path.DirectorySeparatorChar = "/"c, F.Replace("\", "/"), F)
    End Function

    ' Opens the SQLite file a connection string names; a missing file fails as Jet and SQL Server do.
    Friend Function Connect(ByVal cs As String, ByRef server As String) As SqliteConnection
        Dim File As String
        If cs.IndexOf("Extended Properties", StringComparison.OrdinalIgnoreCase) >= 0 Then Throw New NotSupportedException("Excel files are not a data source here.")
        If cs.IndexOf("Jet.OLEDB", StringComparison.OrdinalIgnoreCase) >= 0 Then
            server = ""
            File = JetPath(cs)
            If Not IO.File.Exists(File) Then Throw New FileNotFoundException("Could not find file '" & File & "'.")
        Else
            server = Part(cs, "Data Source", "Server")
            Dim Name = Part(cs, "Initial Catalog", "Database")
            If Name.ToLowerInvariant = "master" Then
                File = ":memory:"
            Else
                File = Databases(server).FirstOrDefault(Function(f) String.Equals(Path.GetFileNameWithoutExtension(f), Name, StringComparison.OrdinalIgnoreCase))
                If File Is Nothing Then Throw New Exception("Cannot open database """ & Name & """ requested by the login. The login failed.")
            End If
        End If
        Dim c As New SqliteConnection("Data Source=" & File & ";FailIfMissing=True")
        c.Open()
        Return c
    End Function

    ' master.sys.databases as a derived table of the server's database files.
    Friend Function DatabasesTable(ByVal server As String) As String
        Dim S = "(SELECT name COLLATE NOCASE AS name FROM (SELECT NULL AS name WHERE 0"
        For Each f In Databases(server)
            S &= " UNION ALL SELECT '" & Path.GetFileNameWithoutExtension(f).Replace("'", "''") & "'"
        Next
        Return S & "))"
    End Function
End Module
