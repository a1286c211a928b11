' Stands in for the Jet and SQL Server storage: where each database's SQLite file lives, and Excel files read as a data source (see README).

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
        If Part(cs, "Extended Properties").TrimStart(""""c).StartsWith("Excel", StringComparison.OrdinalIgnoreCase) Then Return Workbook(JetPath(cs))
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

    ' An Excel workbook (HDR=YES) as an in-memory database: each sheet a table "Name$" of its used cells, the first
    ' row giving the column names (F1, F2, ... where blank). A column of numbers only is REAL, of dates only DATETIME.
    Friend Function Workbook(ByVal file As String) As SqliteConnection
        If Not IO.File.Exists(file) Then Throw New FileNotFoundException("Could not find file '" & file & "'.")
        Dim c As New SqliteConnection("Data Source=:memory:")
        c.Open()
        Using fs = IO.File.OpenRead(file), wb As New XLWorkbook(fs)
            For Each ws In wb.Worksheets
                Dim R = ws.RangeUsed(), T = """" & ws.Name.Replace("""", """""") & "$"""
                Dim Cols = If(R Is Nothing, 1, R.ColumnCount()), Rows = If(R Is Nothing, 0, R.RowCount() - 1)
                Dim Defs(Cols - 1) As String
                For j = 1 To Cols
                    Dim Nm = If(R Is Nothing, "", R.Cell(1, j).GetString().Trim)
                    Dim Vs = Enumerable.Range(2, Rows).Select(Function(i) R.Cell(i, j).Value).Where(Function(v) Not v.IsBlank).ToList
                    Dim Ty = If(Vs.Count > 0 AndAlso Vs.All(Function(v) v.IsNumber), "REAL", If(Vs.Count > 0 AndAlso Vs.All(Function(v) v.IsDateTime), "DATETIME", "TEXT"))
                    Defs(j - 1) = """" & If(Nm = "", "F" & j, Nm).Replace("""", """""") & """ " & Ty
                Next
                Using cmd As New SqliteCommand("CREATE TABLE " & T & "(" & String.Join(",", Defs) & ")", c)
                    cmd.ExecuteNonQuery()
                End Using
                For i = 2 To Rows + 1
                    Using cmd As New SqliteCommand("INSERT INTO " & T & " VALUES(" & String.Join(",", Enumerable.Repeat("?", Cols)) & ")", c)
                        For j = 1 To Cols
                            Dim v = R.Cell(i, j).Value
                            cmd.Parameters.Add(New SqliteParameter With {.Value = If(v.IsBlank, DBNull.Value, If(v.IsNumber, CObj(v.GetNumber()), If(v.IsDateTime, CObj(v.GetDateTime()), v.ToString)))})
                        Next
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            Next
        End Using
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
