Imports WorkSched

''' <summary>
''' Calendars of a test database: Ann has job 11 (3 Mar, with Bob), 12 (10-11 Mar) and 14 (20 Apr);
''' Bob has 11 and 13 (5 Mar). Jobs 11 and 13 are at Acme North, 12 and 14 at Acme South.
''' </summary>
Public Class CalendarTests
    Implements IClassFixture(Of CalendarTests.CalDb)

    ''' <summary>
    ''' A class fixture, built once and shared by every test in the class: it makes a new Access
    ''' database in its own temp folder, fills it with the people, sites, jobs and assignments the
    ''' summary describes, loads the program's lists, and opens the calendar form that the tests
    ''' drive.
    ''' </summary>
    Public Class CalDb
        Implements IDisposable
        ''' <summary>
        ''' The GUID in "N" format gives a unique folder name, so runs never share files; Dispose
        ''' deletes the folder and everything in it.
        ''' </summary>
        Public Dir As String = Path.Combine(Path.GetTempPath(), "caltests_" & Guid.NewGuid.ToString("N"))

        Public Sub New()
            Directory.CreateDirectory(Dir)
            ' DbName is set before CreateDatabase and Open, which both work on that file.
            clsGlobals.Dbo.DbName = Path.Combine(Dir, "Cal.mdb")
            clsGlobals.Dbo.CreateDatabase(True)
            clsGlobals.Dbo.Open()
            ProgramDb.Exec("Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (?,?,?,1)", 1, "Ann", "Lee")
            ProgramDb.Exec("Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (?,?,?,1)", 2, "Bob", "Ray")
            ProgramDb.Exec("Insert into WS_Customers (DID,CustomerName,Cmp_ID) values (?,?,1)", 1, "Acme")
            ProgramDb.Exec("Insert into WS_Sites (DID,Customer_ID,SiteName,Cmp_ID) values (?,?,?,1)", 1, 1, "North")
            ProgramDb.Exec("Insert into WS_Sites (DID,Customer_ID,SiteName,Cmp_ID) values (?,?,?,1)", 2, 1, "South")
            ' Each row holds a job DID, its site DID, its start and its end. Job 12 runs over two
            ' days, so its assignment should show on both the 10th and the 11th; job 14 gives Ann
            ' a second month.
            Dim Jobs(,) As Object = {{11, 1, #3/3/2026 9:00:00 AM#, #3/3/2026 5:00:00 PM#}, {12, 2, #3/10/2026 9:00:00 AM#, #3/11/2026 5:00:00 PM#},
                                     {13, 1, #3/5/2026 9:00:00 AM#, #3/5/2026 5:00:00 PM#}, {14, 2, #4/20/2026 9:00:00 AM#, #4/20/2026 5:00:00 PM#}}
            For j As Integer = 0 To 3
                ' The title is "Job" and the DID, for example Job11.
                ProgramDb.Exec("Insert into WS_Jobs (DID,JobTitle,Site_ID,JobStartDate,JobEndDate,Cmp_ID) values (?,?,?,?,?,1)",
                     Jobs(j, 0), "Job" & Jobs(j, 0).ToString, Jobs(j, 1), Jobs(j, 2), Jobs(j, 3))
            Next
            ' AID 101: Ann on job 11, 102: Bob on 11, 103: Ann on 12, 104: Bob on 13, 105: Ann on 14.
            Dim Asss(,) As Integer = {{101, 1, 1}, {102, 1, 2}, {103, 2, 1}, {104, 3, 2}, {105, 4, 1}}
            For a As Integer = 0 To 4
                ' Pos takes the row index, 0 to 4.
                ProgramDb.Exec("Insert into WS_Assignments (DID,Job_ID,Employee_ID,Pos,Cmp_ID) values (?,?,?,?,1)", Asss(a, 0), Asss(a, 1), Asss(a, 2), a)
            Next
            ' The rows went in by plain SQL, so the in-memory lists are read again before the
            ' calendar uses them.
            clsGlobals.XEmployees.GetItemsFromDB()
            clsGlobals.XCustomers.GetItemsFromDB()
            clsGlobals.XSites.GetItemsFromDB()
            clsGlobals.XJobs.GetItemsFromDB()
            clsGlobals.XAsss.GetItemsFromDB()
            ' Showform creates fCal, which Ctl searches and Dispose releases.
            clsGlobals.Cal.Showform()
        End Sub

        ' The calendar form is disposed, so no open form is left for other tests.
        Public Sub Dispose() Implements IDisposable.Dispose
            clsGlobals.Cal.fCal.Dispose()
            clsGlobals.Cal.fCal = Nothing
            ' The database is closed before the folder is deleted, since an open database file
            ' could block the recursive delete.
            clsGlobals.Dbo.CloseDB()
            Directory.Delete(Dir, True)
        End Sub
    End Class

    Private ReadOnly Db As CalDb

    Public Sub New(ByVal Db As CalDb)
        Me.Db = Db
        ' xUnit builds the test class again for each test, so this puts HTML output back after the
        ' image test turns it off.
        clsGlobals.Pref.bCalFilesAsHtml = True
    End Sub

    ''' <summary>As CalFunction: both combos to ALL, Assignments, then the one name.</summary>
    Private Function Pick(ByVal Ref As String, ByVal Site As String) As String
        ' Each Pick gets a fresh export folder, so a test that lists files sees only its own. The
        ' reference and site calendars both export there.
        clsGlobals.Pref.RefExDir = Path.Combine(Db.Dir, Guid.NewGuid.ToString("N"))
        clsGlobals.Pref.SiteExDir = clsGlobals.Pref.RefExDir
        Directory.CreateDirectory(clsGlobals.Pref.RefExDir)
        ' Index 0 is ALL. Both combos are reset before one name is typed, so a choice left by an
        ' earlier test doesn't carry over.
        Ctl(Of ComboBox)("cmbRefAsss").SelectedIndex = 0
        Ctl(Of ComboBox)("cmbSiteAsss").SelectedIndex = 0
        Ctl(Of RadioButton)("rbAssignments").Checked = True
        If Ref <> "" Then Ctl(Of ComboBox)("cmbRefAsss").Text = Ref
        If Site <> "" Then Ctl(Of ComboBox)("cmbSiteAsss").Text = Site
        Return clsGlobals.Pref.RefExDir
    End Function

    ' The form's designer controls are Friend, so they are found by name.
    Private Shared Function Ctl(Of T As Control)(ByVal Name As String) As T
        ' Find searches child controls too. It fails on index 0 when no control has that name.
        Return CType(clsGlobals.Cal.fCal.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Function DayCell(ByVal Html As String, ByVal d As Integer) As String
        ' Because the search includes the "<b>" tag, d = 3 matches "<b>3</b>" and not "<b>13</b>".
        ' A day that is missing gives -1, and Substring then throws.
        Dim p As Integer = Html.IndexOf("<b>" & d.ToString & "</b>")
        Return Html.Substring(p, Html.IndexOf("</td>", p) - p)
    End Function

    <Fact>
    Public Sub EmployeeCalendarHoldsOnlyHerAssignmentsOnTheirDays()
        Pick("Lee, Ann", "")
        ' The first month is March.
        clsGlobals.Cal.IMonth = clsGlobals.Cal.IFirstMonth
        clsGlobals.Cal.ShowCalHtml()

        Assert.Equal({"March_2026", "April_2026"}, clsGlobals.Cal.strMonths)
        ' These are only Ann's assignments, in DID order.
        Assert.Equal({101, 103, 105}, clsGlobals.Cal.CalAsss.Select(Function(A) A.DID).ToArray)
        Assert.EndsWith("Ann_Lee_Sched_Cal_March_2026.html", clsGlobals.Cal.strCalFile)
        Dim Html As String = File.ReadAllText(clsGlobals.Cal.strCalFile)
        Assert.Contains("AID:101", DayCell(Html, 3))
        Assert.Contains("AID:103", DayCell(Html, 10))
        Assert.Contains("AID:103", DayCell(Html, 11))
        ' The 5th holds only Bob's job 13.
        Assert.DoesNotContain("AID:", DayCell(Html, 5))
        Assert.DoesNotContain("AID:102", Html)
        Assert.DoesNotContain("AID:104", Html)
        Assert.DoesNotContain("AID:105", Html)
    End Sub

    <Fact>
    Public Sub ExportWritesOneHtmlFilePerMonthWithThatMonthsAssignments()
        Dim Dir As String = Pick("Lee, Ann", "")
        clsGlobals.Cal.fCal.ExportAllMonths(True, False, MessageBoxButtons.OK)

        ' Sorted by name, April comes before March, so Files(0) is April and Files(1) is March.
        Dim Files() As String = Directory.GetFiles(Dir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray
        Assert.Equal({"Ann_Lee_Sched_Cal_April_2026.html", "Ann_Lee_Sched_Cal_March_2026.html"}, Files)
        Dim March As String = File.ReadAllText(Path.Combine(Dir, Files(1))), April As String = File.ReadAllText(Path.Combine(Dir, Files(0)))
        Assert.Contains("AID:101", March) : Assert.Contains("AID:103", March) : Assert.DoesNotContain("AID:105", March)
        Assert.Contains("AID:105", DayCell(April, 20)) : Assert.DoesNotContain("AID:101", April) : Assert.DoesNotContain("AID:103", April)
        Assert.Equal(3, clsGlobals.Cal.CalAsss.Count)
    End Sub

    <Fact>
    Public Sub ExportAsImagesWritesOneJpegPerMonth()
        clsGlobals.Pref.bCalFilesAsHtml = False
        Dim Dir As String = Pick("Ray, Bob", "")
        clsGlobals.Cal.fCal.ExportAllMonths(True, False, MessageBoxButtons.OK)

        Dim Files() As String = Directory.GetFiles(Dir)
        ' Both of Bob's jobs, 11 and 13, fall in March, so only one file is written.
        Assert.Equal({"Bob_Ray_Sched_Cal_March_2026.jpg"}, Files.Select(Function(f) Path.GetFileName(f)).ToArray)
        Using Img As Image = Image.FromFile(Files(0))
            Assert.Equal(clsGlobals.Cal.myBitmap.Size, Img.Size)
        End Using
    End Sub

    <Fact>
    Public Sub SiteCalendarNamesTheEmployeesOrListsEachJobOnce()
        ' North holds jobs 11 and 13, and so assignments 101, 102 and 104.
        Pick("", "Acme North")
        clsGlobals.Cal.ShowCalHtml()
        Assert.Equal({101, 102, 104}, clsGlobals.Cal.CalAsss.Select(Function(A) A.DID).ToArray)
        Dim Day3 As String = DayCell(File.ReadAllText(clsGlobals.Cal.strCalFile), 3)
        Assert.Contains("Lee, Ann", Day3)
        Assert.Contains("Ray, Bob", Day3)
        Assert.EndsWith("Acme North_Sched_Cal_March_2026.html", clsGlobals.Cal.strCalFile)

        ' Checking the button alone rebuilds CalAsss and the file, because the asserts read them
        ' straight afterwards.
        Ctl(Of RadioButton)("rbJobs").Checked = True
        Assert.Equal({11, 13}, clsGlobals.Cal.CalAsss.Select(Function(A) A.G.DID).ToArray)
        Day3 = DayCell(File.ReadAllText(clsGlobals.Cal.strCalFile), 3)
        ' Splitting on "JID:11" gives one more piece than there are matches. Skip(1) therefore
        ' leaves one item per match, and Single requires exactly one.
        Assert.Single(Day3.Split({"JID:11"}, StringSplitOptions.None).Skip(1))
        Assert.DoesNotContain("Ray, Bob", Day3)
    End Sub

End Class
