Imports WorkSched
Imports WorkSched.clsGlobals

''' <summary>Database > Import > Company from an Access and a SQL Server database; Import > Assignments, Jobs, Sites and Team Memberships from a text file.</summary>
Public Class CompanyImportTests

    ' A company of every list in Db, with an unavailable day, a photo, a preference and an announcement; the DID counters as the program keeps them.
    Private Shared Sub Seed(ByVal Db As WSCode.clsDbo)
        Dim D As Date = #3/5/2027 9:00:00 AM#
        For Each Stmt As String In {"Insert into WS_Teams (Cmp_ID,DID,TeamLead_ID,TeamTitle,TeamType) values (1,1,1,'Red','A')",
                "Insert into WS_Employees (Cmp_ID,DID,Firstname,Lastname,PrimaryTeam_ID) values (1,1,'Ann','Lee',1)",
                "Insert into WS_Employees (Cmp_ID,DID,Firstname,Lastname,PrimaryTeam_ID) values (1,2,'Bob','Ray',0)",
                "Insert into WS_TeamMems (Cmp_ID,DID,Team_ID,Employee_ID) values (1,1,1,1)",
                "Insert into WS_Customers (Cmp_ID,DID,CustomerName) values (1,1,'Acme')",
                "Insert into WS_Sites (Cmp_ID,DID,Customer_ID,SiteName) values (1,1,1,'Depot')",
                "Insert into WS_Jobs (Cmp_ID,DID,Site_ID,Team_ID,JobTitle,JobStartDate,JobEndDate,Status,FlatRateFee,Comments) values (1,1,1,0,'Clean'," &
                    Db.SqlDateTime(D) & "," & Db.SqlDateTime(D.AddHours(2)) & ",'Open',0,'')",
                "Insert into WS_Assignments (Cmp_ID,DID,Job_ID,Employee_ID,Pos,Paid,HoursWorked,EmpHrlyRate,FlatRateFee) values (1,1,1,1,1,'N',2,10,0)",
                "Insert into WS_Assignments (Cmp_ID,DID,Job_ID,Employee_ID,Pos,Paid,HoursWorked,EmpHrlyRate,FlatRateFee) values (1,2,1,2,2,'N',2,10,0)",
                "Insert into WS_UnAvailableDays (Cmp_ID,Employee_ID,UnAvailableDay,PartialDay,StartTime,EndTime) values (1,1," &
                    Db.SqlDate(D.AddDays(1)) & ",0," & Db.SqlDateTime(D.AddDays(1)) & "," & Db.SqlDateTime(D.AddDays(1)) & ")",
                "Insert into WS_Announcements (Cmp_ID,EmpAuthor_ID,Ann_Date,Message,Ann_Hide) values (1,1," & Db.SqlDateTime(D) & ",'Hello','N')"}
            Db.GenNonQuerySql(Stmt)
        Next
        Db.SaveImageToDatabase(New Bitmap(7, 5), 1)
        Db.Cmp_ID = 1
        Db.WriteDb("State", "NY")
        Db.SetMaxDIDs()
    End Sub

    ' The row count of each table, in the order Seed fills them.
    Private Shared Function Counts() As Integer()
        Return {"Teams", "Employees", "TeamMems", "Customers", "Sites", "Jobs", "Assignments", "UnAvailableDays", "Announcements"}.Select(
            Function(T) CInt(ProgramDb.Scalar("Select count(*) from WS_" & T))).ToArray
    End Function

    <Fact>
    Public Sub CompanyFromSqlServerCopiesEveryListDayPhotoPreferenceAndAnnouncement()
        Using Db As ProgramDb = ProgramDb.Opened(), Tm As New Timer With {.Interval = 50}
            Environment.SetEnvironmentVariable("WORKSCHED_SQLSERVER_ROOT", Path.Combine(Db.Dir, "ss"))
            Dim Src As New WSCode.clsDbo With {.bIsDbSqlServer = True, .SSServer = "srv", .DbName = "Sched", .Display_mmddyy = Pref.Display_mmddyy,
                .strCnn = "Provider=SQLOLEDB;Data Source=srv;Initial Catalog=Sched;Integrated Security=SSPI;", .strSSCnn = "Data Source=srv;Initial Catalog=Sched;Integrated Security=SSPI;"}
            Src.CreateDatabase(True)
            Src.Open()
            Seed(Src)
            Src.CloseDB()
            ' The login dialog the import opens is filled and closed with OK, or cancelled once Cancel is set.
            Dim Cancel As Boolean = False
            AddHandler Tm.Tick, Sub()
                                    Dim F = Application.OpenForms.OfType(Of formSSLogin).FirstOrDefault
                                    If F Is Nothing Then Return
                                    Tm.Stop()
                                    If Cancel Then F.btnCancel.PerformClick() : Return
                                    F.txtServer.Text = "srv" : F.txtDatabase.Text = "Sched" : F.chkIntegratedSecurity.Checked = True
                                    F.btnOK.PerformClick()
                                End Sub
            Tm.Start()
            ProgramDb.Raise(frmMain, "tsmiImportCompanySS_Click")
            Assert.Equal({1, 2, 1, 1, 1, 1, 2, 1, 1}, Counts())
            Assert.Equal(New Size(7, 5), Dbo.GetImageFromDatabase(CInt(ProgramDb.Scalar("Select Employee_ID from WS_Employees where Lastname='Lee'"))).Size)
            Assert.Equal("NY", Dbo.ReadDb("State", ""))
            Assert.Contains(Db.Boxes.Shown, Function(s) s.StartsWith("Imported Completed: Database: srv Sched"))
            Assert.DoesNotContain(Db.Boxes.Shown, Function(s) s.StartsWith("Unexpected exception"))

            ' A Yes to clearing, then a cancelled login, leaves the company as it was.
            Cancel = True : Db.Boxes.Answer = "Yes"
            Tm.Start()
            ProgramDb.Raise(frmMain, "tsmiImportCompanySS_Click")
            Assert.Contains(Db.Boxes.Shown, Function(s) s.StartsWith("Clear Database Company: "))
            Assert.Equal({1, 2, 1, 1, 1, 1, 2, 1, 1}, Counts())
        End Using
    End Sub

    ' The company already holds a job of its own, so the imported job is renumbered; a second import finds every row already there.
    <Fact>
    Public Sub CompanyFromAccessIntoACompanyHoldingRowsCountsThemAsExisting()
        Using Db As ProgramDb = ProgramDb.Opened()
            Seed(Dbo)
            Dim Src As String = Path.Combine(Db.Dir, "Src.mdb")
            File.Copy(Dbo.DbName, Src)
            frmAll2.InitAllItemsTables()
            ClearCompany()
            Dbo.GenNonQuerySql("Insert into WS_Jobs (Cmp_ID,DID,Site_ID,Team_ID,JobTitle,JobStartDate,JobEndDate,Status,FlatRateFee,Comments) values (1,1,0,0,'Mop'," &
                               Dbo.SqlDateTime(#3/5/2027#) & "," & Dbo.SqlDateTime(#3/5/2027#) & ",'Open',0,'')")
            frmAll2.InitAllItemsTables()
            Db.Boxes.Answer = "No" ' keep the company's rows
            Db.Boxes.FileName = Src
            ProgramDb.Raise(frmMain, "tsmiImportCompanyAccess_Click")
            Assert.Equal({1, 2, 1, 1, 1, 2, 2, 1, 1}, Counts())
            Assert.Equal(2, CInt(ProgramDb.Scalar("Select DID from WS_Jobs where JobTitle='Clean'")))

            Db.Boxes.Shown.Clear()
            Db.Boxes.FileName = Src
            ProgramDb.Raise(frmMain, "tsmiImportCompanyAccess_Click")
            Assert.Equal({1, 2, 1, 1, 1, 2, 2, 1}, Counts().Take(8))
            Assert.Contains(Db.Boxes.Shown, Function(s) s.StartsWith("2 Employees already Exist in the Database."))
            Assert.Contains(Db.Boxes.Shown, Function(s) s.StartsWith("1 Team Memberships already Exist in the Database."))
            Assert.Contains(Db.Boxes.Shown, Function(s) s.StartsWith("1 Jobs already Exist in the Database."))
            Assert.Contains(Db.Boxes.Shown, Function(s) s.StartsWith("2 Assignments already Exist in the Database."))
            Assert.Contains(Db.Boxes.Shown, Function(s) s.StartsWith("Imported Completed: "))
        End Using
    End Sub

    ' A row with no employee is skipped and listed by its own first columns. In a company numbered 1..n, the
    ' customer, site and employee made on the fly take the next DIDs, whatever an earlier import left.
    <Fact>
    Public Sub AssignmentsFromTextCreateTheMissingJobCustomerSiteAndEmployee()
        Using Db As ProgramDb = ProgramDb.Opened()
            Seed(Dbo)
            frmAll2.InitAllItemsTables()
            XCustomers.bCreateNextDIDs = False : XSites.bCreateNextDIDs = False : XEmployees.bCreateNextDIDs = False
            Db.Boxes.FileName = Path.Combine(Db.Dir, "asss.txt")
            ' Empty hours and rate cells are read as 0.
            File.WriteAllLines(Db.Boxes.FileName, {"JobTitle,CustomerName,SiteName,JobStartDate,JobStartTime,JobEndDate,JobEndTime,Employee,HoursWorked,EmpHrlyRate",
                                                   "Paint,Zeta,Yard,03/08/27,9:00 AM,03/08/27,11:00 AM,Dunn Cy,,",
                                                   "Sweep,Zeta,Yard,03/09/27,9:00 AM,03/09/27,11:00 AM,,,"})
            ProgramDb.Raise(frmMain, "tsmiImportAssignmentsText_Click")
            Dim Job As Integer = CInt(ProgramDb.Scalar("Select J.Job_ID from (WS_Jobs J inner join WS_Sites S on J.Site_ID=S.Site_ID) inner join WS_Customers C on S.Customer_ID=C.Customer_ID " &
                                                       "where J.JobTitle='Paint' and S.SiteName='Yard' and C.CustomerName='Zeta'"))
            Assert.Equal(#3/8/2027 9:00:00 AM#, CDate(ProgramDb.Scalar("Select JobStartDate from WS_Jobs where Job_ID=" & Job)))
            Assert.NotEqual(0, CInt(ProgramDb.Scalar("Select DID from WS_Jobs where Job_ID=" & Job)))
            Assert.Equal(1, CInt(ProgramDb.Scalar("Select count(*) from WS_Assignments A inner join WS_Employees E on A.Employee_ID=E.Employee_ID " &
                                                  "where A.Job_ID=" & Job & " and E.Lastname='Dunn' and E.Firstname='Cy'")))
            Assert.Equal(3, CInt(ProgramDb.Scalar("Select count(*) from WS_Assignments")))
            Assert.Equal({2, 2, 3}, {"Customers where CustomerName='Zeta'", "Sites where SiteName='Yard'", "Employees where Lastname='Dunn'"}.Select(Function(w) CInt(ProgramDb.Scalar("Select DID from WS_" & w))))
            Assert.Contains(Db.Boxes.Shown, Function(s) s.StartsWith("1 Assignments Not Added because they did not have Title/Name.: ") AndAlso s.Contains("Sweep Zeta Yard"))
            Assert.DoesNotContain(Db.Boxes.Shown, Function(s) s.StartsWith("Import Problem"))
        End Using
    End Sub

    ' Import > Jobs > From a Text File, in a company numbered 1..n: the customer, site and team a row names
    ' that the company lacks are made on the fly and take the next DIDs, whatever an earlier import left.
    <Fact>
    Public Sub JobsFromTextGiveTheCustomerSiteAndTeamTheyMakeTheNextDIDs()
        Using Db As ProgramDb = ProgramDb.Opened()
            Seed(Dbo)
            frmAll2.InitAllItemsTables()
            XCustomers.bCreateNextDIDs = False : XSites.bCreateNextDIDs = False : XTeams.bCreateNextDIDs = False
            Db.Boxes.FileName = Path.Combine(Db.Dir, "jobs.txt")
            File.WriteAllLines(Db.Boxes.FileName, {"JobTitle,CustomerName,SiteName,JobStartDate,JobStartTime,JobEndDate,JobEndTime,Status,TeamTitle",
                                                   "Paint,Zeta,Yard,03/08/27,9:00 AM,03/08/27,11:00 AM,Open,Blue"})
            ProgramDb.Raise(frmMain, "FromATextFileToolStripMenuItem_Click")
            Assert.Equal({"2 Paint Yard Zeta Blue"}, Dbo.GetTab("Select J.DID, J.JobTitle, S.SiteName, C.CustomerName, T.TeamTitle from ((WS_Jobs J inner join WS_Sites S on J.Site_ID=S.Site_ID) " &
                                                             "inner join WS_Customers C on S.Customer_ID=C.Customer_ID) inner join WS_Teams T on J.Team_ID=T.Team_ID where J.DID>1", "T").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
            Assert.Equal({2, 2, 2}, {"Customers where CustomerName='Zeta'", "Sites where SiteName='Yard'", "Teams where TeamTitle='Blue'"}.Select(Function(w) CInt(ProgramDb.Scalar("Select DID from WS_" & w))))
            ' An end date that can't be read takes the start's date, and the end time is set on it.
            File.WriteAllLines(Db.Boxes.FileName, {"JobTitle,CustomerName,SiteName,JobStartDate,JobStartTime,JobEndDate,JobEndTime", "Trim,Zeta,Yard,03/09/27,9:00 AM,?,11:00 AM"})
            ProgramDb.Raise(frmMain, "FromATextFileToolStripMenuItem_Click")
            Assert.Equal(New Date(2027, 3, 9, 11, 0, 0), CDate(ProgramDb.Scalar("Select JobEndDate from WS_Jobs where JobTitle='Trim'")))
        End Using
    End Sub

    ' Import > Jobs, Sites and Team Memberships from text files: a row without its name (a job's title; a site's customer
    ' and site name; a membership's known team and its employee) is listed as Not Added and not stored.
    <Fact>
    Public Sub ListImportsFromTextLeaveOutRowsWithoutTheirName()
        Using Db As ProgramDb = ProgramDb.Opened()
            Seed(Dbo)
            frmAll2.InitAllItemsTables()
            For Each Imp As String() In {New String() {"FromATextFileToolStripMenuItem_Click", "JobTitle,CustomerName,SiteName,JobStartDate,JobStartTime,JobEndDate,JobEndTime",
                                                       "Paint,Acme,Depot,03/08/27,9:00 AM,03/08/27,11:00 AM", ",Acme,Depot,03/09/27,9:00 AM,03/09/27,11:00 AM"},
                                         New String() {"tsmiImportSitesText_Click", "CustomerName,SiteName,SiteType,City", "Acme,East,Plant,Ogden", ",,Shed,Nowhere"},
                                         New String() {"tsmiImportTmemText_Click", "TeamTitle,TeamType,TeamLead,Employee", "Red,Crew,none,Ray Bob", "Ghost,Crew,none,Lee Ann", "Red,Crew,none,"}}
                Db.Boxes.FileName = Path.Combine(Db.Dir, Imp(0) & ".txt")
                File.WriteAllLines(Db.Boxes.FileName, Imp.Skip(1))
                ProgramDb.Raise(frmMain, Imp(0))
            Next
            Assert.Equal({"Clean", "Paint", "Depot", "East", "Red Lee", "Red Ray"},
                         {"JobTitle, '' from WS_Jobs order by DID", "SiteName, '' from WS_Sites order by DID", "TeamTitle, Lastname from (WS_TeamMems M inner join WS_Teams T on M.Team_ID=T.Team_ID) " &
                          "inner join WS_Employees E on M.Employee_ID=E.Employee_ID order by Lastname"}.SelectMany(Function(q) Dbo.GetTab("Select " & q, "T").Rows.Cast(Of DataRow).Select(Function(r) Trim(r(0) & " " & r(1)))))
            Assert.Equal(2, CInt(ProgramDb.Scalar("Select count(*) from WS_TeamMems")))
            Assert.Equal({"1 Jobs", "1 Sites", "2 Team Memberships"}, Db.Boxes.Shown.Where(Function(b) b.Contains(" Not Added because")).Select(Function(b) b.Substring(0, b.IndexOf(" Not Added"))))
        End Using
    End Sub
End Class
