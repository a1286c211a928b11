' clsDbo on the database stand-in (stubs/Data): create, open and upgrade, preferences, dates, photos, the program's SQL.
Public Class DboTests
    Implements IDisposable
    ''' <summary>
    ''' Each test gets its own folder under the temp path, because xUnit builds a new instance of
    ''' the class for every test and disposes it afterwards; the Access files and the SQL Server
    ''' root all live here.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "dbo-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Captions collected by Q, in the order the boxes appeared; tests assert that it is empty, or
    ''' that it equals exactly the captions expected.
    ''' </summary>
    Private ReadOnly Shown As New List(Of String)
    ''' <summary>
    ''' Job start used by the date and format checks; 2:05 PM is an afternoon time with a
    ''' single-digit hour, whose formatting ProgramSql_RunsOnBothDialects compares, and
    ''' D.AddHours(2) and D.AddHours(3) bracket the job's end.
    ''' </summary>
    Private ReadOnly D As Date = #3/5/2024 2:05:00 PM#

    Public Sub New()
        ' Dir must exist before any file or connection is made under it.
        Directory.CreateDirectory(Dir)
        ' The variable is process-wide, so each test's constructor points it at that test's own
        ' "ss" subfolder; whatever is stored under that root sits inside Dir and goes with it in
        ' Dispose.
        Environment.SetEnvironmentVariable("WORKSCHED_SQLSERVER_ROOT", Path.Combine(Dir, "ss"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Recursive delete of every file the test made; it throws an IOException if any file under
        ' Dir is still held open.
        Directory.Delete(Dir, True)
    End Sub

    ' Runs f; each message box it shows is closed at once and its caption kept in Shown.
    Private Function Q(Of T)(ByVal f As Func(Of T)) As T
        ' A Windows Forms timer ticks on the message loop, and a message box runs its own modal
        ' loop, so the tick fires while f is still blocked inside the box; 20 ms keeps that wait
        ' short.
        Using Tm As New System.Windows.Forms.Timer With {.Interval = 20}
            AddHandler Tm.Tick, Sub()
                                    ' ToList takes a snapshot first, because closing a form
                                    ' removes it from OpenForms and would break an enumeration of
                                    ' the live collection.
                                    For Each Fm In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList
                                        Shown.Add(Fm.Text)
                                        Fm.Close()
                                    Next
                                End Sub
            Tm.Start()
            ' Returning inside Using disposes the timer once f has returned, so this call closes
            ' no box that appears later in the test.
            Return f()
        End Using
    End Function

    ' A clsDbo set up as formMain does for an Access file, or as formSSLogin does for SQL Server.
    Private Function Login(ByVal ss As Boolean) As WSCode.clsDbo
        ' Access is the default: the file sits in Dir, and every test runs as company 1.
        Dim Db As New WSCode.clsDbo With {.bIsDbSqlServer = ss, .Cmp_ID = 1, .Display_mmddyy = "MM/dd/yy", .DbName = Path.Combine(Dir, "ws.mdb")}
        If ss Then
            ' For SQL Server, DbName becomes a catalog name instead of a file path.
            Db.SSServer = "srv\SQLEXPRESS"
            Db.DbName = "Sched"
            ' strCnn carries an OLE DB provider while strSSCnn has none; both name the same server
            ' and catalog with Windows authentication.
            Db.strCnn = "Provider=SQLOLEDB;Data Source=" & Db.SSServer & ";Initial Catalog=" & Db.DbName & ";Integrated Security=SSPI;"
            Db.strSSCnn = "Data Source=" & Db.SSServer & ";Initial Catalog=" & Db.DbName & ";Integrated Security=SSPI;"
        End If
        Return Db
    End Function

    Private Function NewDb(ByVal ss As Boolean) As WSCode.clsDbo
        Dim Db = Login(ss)
        ' Both calls go through Q so that a message box cannot hang the test; a False return from
        ' either one fails the test here.
        Assert.True(Q(Function() Db.CreateDatabase(ss)))
        Assert.True(Q(Function() Db.Open()))
        Return Db
    End Function

    Private Function Cols(ByVal Db As WSCode.clsDbo, ByVal Tbl As String) As DataColumnCollection
        ' Tbl is both the table in the query and the name passed to GetTab; only the column
        ' collection is used, so the table may hold no rows.
        Return Db.GetTab("Select * from " & Tbl, Tbl).Columns
    End Function

    <Fact>
    Public Sub CreateDatabase_AccessFileOpensAtVersion14WithItsTables()
        Dim Db = NewDb(False)
        ' A freshly created file is at version 14, the newest the tests check.
        Assert.Equal(14, Db.DBVersion)
        Dim E = Cols(Db, "WS_Employees")
        Assert.Equal(28, E.Count)
        ' The types checked map the counter, text, date, double and binary image columns to their
        ' .NET types.
        Assert.Equal({GetType(Integer), GetType(String), GetType(Date), GetType(Double), GetType(Byte())},
                     {E("Employee_ID").DataType, E("Firstname").DataType, E("StartDate").DataType, E("HourlyRate").DataType, E("Image_Content").DataType})
        ' Each entry is "table:column count", split on the colon; for example, "WS_Teams:6"
        ' expects six columns in WS_Teams.
        For Each T In {"WS_Teams:6", "WS_Customers:15", "WS_Sites:17", "WS_Jobs:11", "WS_Assignments:13", "WS_TeamMems:5", "WS_Preferences:4", "WS_UnAvailableDays:6", "WS_Announcements:7", "WS_Companys:10"}
            Assert.Equal(CInt(T.Split(":"c)(1)), Cols(Db, T.Split(":"c)(0)).Count)
        Next
        ' Creation also writes a row for company 1, the Cmp_ID that Login sets.
        Assert.Equal(1, Db.GetTab("Select Cmp_ID from WS_Companys", "C").Rows(0)(0))
        Assert.Empty(Shown)
    End Sub

    ' A test-made database at version 7, with the table names from before version 8.
    <Fact>
    Public Sub Open_UpgradesVersion7DatabaseTo14()
        ' Cs is a Jet 4.0 connection string for a file that clsDbo did not create.
        Dim F = Path.Combine(Dir, "old.mdb"), Cs = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & F
        Dim Cat As New ADOX.Catalog
        ' ADOX creates an empty Jet database at F, which the statements below fill.
        Cat.Create(Cs)
        Using Cn As New OleDbConnection(Cs)
            Cn.Open()
            For Each Stmt In {"CREATE TABLE Version( VersionNumber double,Company_Code varchar(12) Null)",
                    "Insert into Version (VersionNumber,Company_Code) values (7,'')",
                    "CREATE TABLE Employees( Employee_ID AUTOINCREMENT PRIMARY KEY, Firstname varchar(50) Null, HourlyRate double Null)",
                    "Insert into Employees (Firstname,HourlyRate) values ('Ann',12.5)",
                    "CREATE TABLE Assignments( Assign_ID AUTOINCREMENT PRIMARY KEY, Job_ID int Null, Employee_ID int Null, Paid Text(1) Null Default 'N')",
                    "Insert into Assignments (Job_ID,Employee_ID) values (1,1)",
                    "CREATE TABLE Jobs( Job_ID AUTOINCREMENT PRIMARY KEY, Comments varchar(100) Null)",
                    "CREATE TABLE Customers( Customer_ID AUTOINCREMENT PRIMARY KEY, Loc4Directions Memo Null)",
                    "CREATE TABLE Sites( Site_ID AUTOINCREMENT PRIMARY KEY)", "CREATE TABLE Teams( Team_ID AUTOINCREMENT PRIMARY KEY)",
                    "CREATE TABLE TeamMems( TeamMem_ID AUTOINCREMENT PRIMARY KEY)",
                    "CREATE TABLE Preferences( Pre_ID AUTOINCREMENT PRIMARY KEY, KeyName varchar(50) Null, Valu varchar(100) Null)",
                    "CREATE TABLE UnAvailableDays( Employee_ID int, UnAvailableDay DateTime)"}
                ' Call is needed because a Visual Basic statement cannot start with New; the
                ' command runs once for each statement, on the open connection.
                Call New OleDbCommand(Stmt, Cn).ExecuteNonQuery()
            Next
        End Using
        ' Only DbName is set, so the company and the dialect keep their defaults.
        Dim Db As New WSCode.clsDbo With {.DbName = F}
        Assert.True(Q(Function() Db.Open()))
        Assert.Empty(Shown)
        Assert.Equal(14, Db.DBVersion)
        Dim A = Db.GetTab("Select * from WS_Assignments", "A").Rows(0)
        ' Traced from the seed: the single assignment gets DID 1 and company 1, its EmpHrlyRate
        ' 12.5 is the HourlyRate of employee 1 that it points at, and Paid keeps its 'N' default.
        Assert.Equal({1, 1, 12.5, "N"}, {A("DID"), A("Cmp_ID"), A("EmpHrlyRate"), A("Paid")})
        ' One employee was seeded, and the company row must then hold 1 in EmpDID.
        Assert.Equal(1, Db.GetTab("Select EmpDID from WS_Companys where Cmp_ID=1", "C").Rows(0)(0))
        ' Columns that the version-7 file lacked must exist after the upgrade.
        Assert.Contains("LastLoginDate", Cols(Db, "WS_Employees").Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Contains("FlatRateFee", Cols(Db, "WS_Jobs").Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal(6, Cols(Db, "WS_UnAvailableDays").Count)
        Assert.Equal(7, Cols(Db, "WS_Announcements").Count)
    End Sub

    <Fact>
    Public Sub Open_AddsAMissingUnAvailableDaysTable()
        Dim Db = NewDb(False)
        ' Drop, close, reopen: Open must notice the missing table and rebuild it with its six
        ' columns, without changing the version.
        Db.GenNonQuerySql("DROP TABLE WS_UnAvailableDays")
        Db.CloseDB()
        Assert.True(Q(Function() Db.Open()))
        Assert.Equal(6, Cols(Db, "WS_UnAvailableDays").Count)
        Assert.Equal(14, Db.DBVersion)
    End Sub

    <Fact>
    Public Sub Open_FailsOnAFileThatIsNoWorkSchedDatabaseAndOnAMissingFile()
        Dim Other = Path.Combine(Dir, "notes.mdb"), Missing = Path.Combine(Dir, "none.mdb")
        Dim Cat As New ADOX.Catalog
        ' A valid Jet file, but with none of the program's tables.
        Cat.Create("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Other)
        Assert.False(Q(Function() New WSCode.clsDbo With {.DbName = Other}.Open()))
        ' Open must also fail on a path where no file exists, and the next assert checks that it
        ' created none.
        Assert.False(Q(Function() New WSCode.clsDbo With {.DbName = Missing}.Open()))
        Assert.False(File.Exists(Missing))
        ' Captions in call order: the file without tables gives the first message, the missing
        ' file the second.
        Assert.Equal({"Database is not a Work Scheduler Database", "Problem Opening Database"}, Shown)
    End Sub

    <Theory, InlineData(False), InlineData(True)>
    Public Sub Preferences_AndDatesRoundTrip(ByVal ss As Boolean)
        Dim Db = NewDb(ss)
        ' A second write to the same key must replace the value, not add a row.
        Assert.True(Db.WriteDb("State", "NY"))
        Assert.True(Db.WriteDb("State", "CA"))
        ' ReadDb returns its second argument when the key is absent, so "Zip" yields "x".
        Assert.Equal({"CA", "x"}, {Db.ReadDb("State", "x"), Db.ReadDb("Zip", "x")})
        ' The lowercase 'state' must match the row written as "State", so this relies on
        ' case-insensitive comparison in both dialects; a count of one row proves the overwrite.
        Assert.Equal(1, Db.GetTab("Select * from WS_Preferences where KeyName='state'", "P").Rows.Count)
        ' A list is kept for each company.
        Assert.True(Db.PutCatFlds("Emps", {"A", "B"}))
        ' The colon puts two statements on one line: the company switches to 2 only for this
        ' write, and the next line sets it back to 1.
        Db.Cmp_ID = 2 : Assert.True(Db.PutCatFlds("Emps", {"C"}))
        Db.Cmp_ID = 1
        Dim Flds() As String = Nothing
        ' GetCatFlds fills Flds ByRef; company 1's list must come back untouched by company 2's
        ' write.
        Assert.True(Db.GetCatFlds("Emps", Flds))
        Assert.Equal({"A", "B"}, Flds)
        ' SqlDateTime renders a date-and-time literal in the current dialect's syntax, so the same
        ' statement runs on Jet and on SQL Server.
        Db.GenNonQuerySql("Insert into WS_Jobs (Cmp_ID,DID,Site_ID,Team_ID,JobTitle,JobStartDate,JobEndDate,Status,FlatRateFee,Comments) values (1,1,0,0,'Clean'," &
                          Db.SqlDateTime(D) & "," & Db.SqlDateTime(D.AddHours(2)) & ",'Open',0,'' )")
        ' The day bounds traced: 2024-03-05 14:05 is at or after the literal for D and before the
        ' literal for 3/6/2024, so the row is found.
        Dim J = Db.GetTab("Select * from WS_Jobs where JobStartDate >= " & Db.SqlDate(D) & " and JobStartDate < " & Db.SqlDate(D.AddDays(1)), "J")
        Assert.Equal(D, J.Rows(0)("JobStartDate"))
        ' JobEndDate is D plus two hours, 4:05 PM, so no job ends after 5:05 PM.
        Assert.Empty(Db.GetTab("Select * from WS_Jobs where JobEndDate > " & Db.SqlDateTime(D.AddHours(3)), "J").Rows)
        Assert.Empty(Shown)
    End Sub

    <Fact>
    Public Sub CreateDatabase_SqlServerTwiceThenOpenWithTheLoginString()
        ' Creates and opens the SQL Server catalog "Sched" under the root that the constructor
        ' set.
        Dim Db = NewDb(True)
        Assert.Equal(14, Db.DBVersion)
        Assert.Equal(10, Cols(Db, "WS_Companys").Count)
        ' The first connection is closed before a second login works on the same catalog.
        Db.CloseDB()
        ' A fresh login with the same settings finds the catalog already there: CreateDatabase
        ' returns False and shows one box.
        Assert.False(Q(Function() Login(True).CreateDatabase(True)))
        Assert.Equal({"Database and All Tables already Exist"}, Shown)
        ' OpenDB opens with nothing but the connection strings that Login built.
        Assert.True(Q(Function() Login(True).OpenDB()))
    End Sub

    <Theory, InlineData(False), InlineData(True)>
    Public Sub EmployeePhoto_ReadsBackAsSaved(ByVal ss As Boolean)
        Dim Db = NewDb(ss)
        ' The generated Employee_ID is read back below to address the photo.
        Db.GenNonQuerySql("Insert into WS_Employees (Cmp_ID,DID,FirstName,LastName,PrimaryTeam_ID) values (1,1,'Ann','Lee',0)")
        Dim Id As Integer = Db.GetTab("Select Employee_ID from WS_Employees", "E").Rows(0)(0)
        Db.SaveImageToDatabase(New System.Drawing.Bitmap(7, 5), Id)
        ' Only the size is compared: the 7 by 5 bitmap must keep its width and height through the
        ' save and the load.
        Assert.Equal(New System.Drawing.Size(7, 5), Db.GetImageFromDatabase(Id).Size)
    End Sub

    ' Statements as the program builds them (file:line), through clsDbo's helpers for each dialect.
    <Theory, InlineData(False), InlineData(True)>
    Public Sub ProgramSql_RunsOnBothDialects(ByVal ss As Boolean)
        Dim Db = NewDb(ss)
        ' Ann starts on 3/5/2024 and Bob on 12/1/2023, and Bob's earlier date drives the StartDate
        ' sort further down; team 1 has Ann as lead and team 2 has none; job DID 7 has a
        ' FlatRateFee of 0.5.
        For Each Stmt In {"Insert into WS_Employees (Cmp_ID,DID,FirstName,LastName,HourlyRate,PrimaryTeam_ID,StartDate) values (1,1,'Ann','Lee',12.5,0," & Db.SqlDate(D) & ")",
                "Insert into WS_Employees (Cmp_ID,DID,FirstName,LastName,HourlyRate,PrimaryTeam_ID,StartDate) values (1,2,'Bob','Ray',9,0," & Db.SqlDate(#12/1/2023#) & ")",
                "Insert into WS_Teams (Cmp_ID,DID,TeamLead_ID,TeamTitle,TeamType) values (1,1,1,'Red','A')",
                "Insert into WS_Teams (Cmp_ID,DID,TeamLead_ID,TeamTitle,TeamType) values (1,2,0,'blue','A')",
                "Insert into WS_Jobs (Cmp_ID,DID,Site_ID,Team_ID,JobTitle,JobStartDate,JobEndDate,Status,FlatRateFee,Comments) values (1,7,0,0,'Clean'," &
                    Db.SqlDateTime(D) & "," & Db.SqlDateTime(D.AddHours(2)) & ",'Open',0.5,'' )",
                "Insert into WS_Assignments (Cmp_ID,DID,Job_ID,Employee_ID,Pos,Paid,HoursWorked,EmpHrlyRate,FlatRateFee) values (1,1,1,1,1,'N',2.5,12.5,0)"}
            Db.GenNonQuerySql(Stmt)
        Next
        ' clsItems.SetLastAutoNumber: @@IDENTITY after an insert
        Assert.Equal(1, CInt(New OleDbCommand("SELECT @@IDENTITY", Db.cnn).ExecuteScalar))

        ' clsTeams.DBSql: iif, isnull and string +; text sorts without regard to case
        Dim T = Db.GetTab("Select T.Team_ID, T.DID, T.TeamTitle, T.TeamType, " & Db.Sqliif(Db.SqlIsNull("E.Employee_ID"), "' '", "(E.Lastname + ', '+ E.Firstname)") &
                          " as TeamLead from WS_Teams T left join WS_Employees E on T.TeamLead_ID=E.Employee_ID Where Team_ID <> 0 and T.Cmp_ID=1 Order by TeamTitle", "T")
        Assert.Equal({"blue", " ", "Red", "Lee, Ann"}, {T.Rows(0)("TeamTitle"), T.Rows(0)("TeamLead"), T.Rows(1)("TeamTitle"), T.Rows(1)("TeamLead")})

        ' clsAsss.DBSql: Format$ / Convert of dates, times and numbers, nested joins
        Dim A = Db.GetTab("Select Assign_ID, A.DID,A.Job_ID,J.DID as Job_DID," & Db.SqlFormatDate("J.JobStartDate", 1) & " as Job_StartDate," &
                          Db.SqlFormatDate("J.JobStartDate", 3) & "  as Job_StartTime," & Db.Sqliif("A.Employee_ID=0", "'None'", "(E.Lastname  + ', ' + E.Firstname)") &
                          " as Employee," & Db.SqlFormatDbl("HoursWorked", 2) & " as HoursWorked," & Db.SqlFormatDbl("J.FlatRateFee", 2) & " as FlatRateFee" &
                          " from ((((WS_Assignments A left join WS_Jobs J on J.Job_ID=A.Job_ID) left join WS_Employees E on A.Employee_ID=E.Employee_ID)" &
                          " left join WS_Sites T1 on J.Site_ID=T1.Site_ID) left join WS_Customers S1 on T1.Customer_ID=S1.Customer_ID) " &
                          "Where (Assign_ID>0) And J.Cmp_ID = 1 Order by " & Db.SqlFormatDate("J.JobStartDate", 1) & "," & Db.SqlFormatDate("J.JobStartDate", 3), "A").Rows(0)
        ' The dialects differ in the time and in the fraction: SQL Server gives " 2:05PM" and
        ' "0.50", Jet gives "02:05 pm" and ".50"; the date and the 2.50 hours agree.
        Assert.Equal({"03/05/24", If(ss, " 2:05PM", "02:05 pm"), "Lee, Ann", "2.50", If(ss, "0.50", ".50")},
                     {A("Job_StartDate"), A("Job_StartTime"), A("Employee"), A("HoursWorked"), A("FlatRateFee")})

        ' formAllList.LoadTableEmps: a header sort on an alias of a formatted column sorts by the column, as in Jet
        Assert.Equal("Ray", Db.GetTab("Select E.Employee_ID,Lastname," & Db.SqlFormatDate("StartDate", 2) & " as StartDate," & Db.SqlFormatDbl("HourlyRate", 1) &
                                      " as HourlyRate from (WS_Employees E Left Join WS_Teams on E.PrimaryTeam_ID=WS_Teams.Team_ID) Where E.Employee_ID <> 0 Order by StartDate", "E").Rows(0)("Lastname"))

        ' clsGlobals.GetAssignments: "A.*, J.*" names the shared columns A.Job_ID and J.Job_ID, as formJobAddEdit.IsEmpAvailable reads them
        Dim Dr = Db.GenGetReader("Select A.*, J.* from WS_Assignments A Left Join WS_Jobs J on A.Job_ID=J.Job_ID where A.Employee_ID=1 and J.Job_ID <> 0" &
                                 " and (J.JobStartDate between " & Db.SqlDateTime(D.AddHours(-1)) & " and " & Db.SqlDateTime(D.AddHours(1)) & ")")
        ' And, unlike AndAlso, evaluates both sides, so Read always runs and moves to the first
        ' row before any column is read.
        Assert.True(Dr.HasRows And Dr.Read)
        ' The reader must resolve the qualified names, in lowercase too, to the two Job_ID
        ' columns.
        Assert.Equal({1, 1, D}, {Dr("J.Job_ID"), Dr("a.job_id"), Dr("JobStartDate")})

        ' clsJob.GetFldsFromDBSql: the ItemText with SqlInt2String
        Assert.Equal("Clean (JID:7)", Db.GetTab("Select J.*, JobTitle  +' (JID:'+" & Db.SqlInt2String("J.DID") & "+')' as ItemText from WS_Jobs J", "J").Rows(0)("ItemText"))

        ' formSetAssignments.btnRefJobsPaidOnorBefore_Click: UPDATE with a join, in each dialect's form
        Dim Upd = If(ss, "Update WS_Assignments Set Paid='Y' From WS_Assignments A left join WS_Jobs J on A.Job_ID=J.Job_ID Where JobStartDate<=" & Db.SqlDateTime(D) & " and A.Cmp_ID=1",
                         "Update WS_Assignments A left join WS_Jobs J on A.Job_ID=J.Job_ID Set Paid='Y' where JobStartDate<=" & Db.SqlDateTime(D) & " and A.Cmp_ID = 1")
        ' GenNonQuerySql returns the number of rows changed: the one assignment, whose job starts
        ' exactly at D and so meets the <= test.
        Assert.Equal(1, Db.GenNonQuerySql(Upd))
        Assert.Equal("Y", Db.GetTab("Select Paid from WS_Assignments", "A").Rows(0)(0))
        Assert.Empty(Shown)
    End Sub
End Class
