Imports WorkSched
Imports WorkSched.clsGlobals

''' <summary>Quick Add (every tab), Companies (switch, add, rename, delete, clear) and Database Stats.</summary>
Public Class CompanyQuickAddTests

    ' Quick Add as Database > Quick Add opens it, shown without a modal loop so the test can fill it.
    Private Shared Function QuickAdd() As formQuickAdd
        Dim F As New formQuickAdd
        F.Show()
        Return F
    End Function

    Private Shared Function Col(ByVal Sql As String) As List(Of String)
        Dim L As New List(Of String)
        Using R As OleDbDataReader = New OleDbCommand(Sql, Dbo.cnn).ExecuteReader()
            While R.Read() : L.Add(R(0).ToString) : End While
        End Using
        Return L
    End Function

    Private Shared Function Companys() As formCompanys
        Dim F As New formCompanys(frmMain)
        F.Show()
        Return F
    End Function

    <Fact>
    Public Sub QuickAddEmployeesAddsNamedRowsOnceAndClears()
        ' Three rows are filled: a full one, one with only a first name and one with only an
        ' email. The query below finds two employees, so the email-only row is left out.
        Using Db As ProgramDb = ProgramDb.Opened(), F As formQuickAdd = QuickAdd()
            F.txtFirstName1.Text = "Ann" : F.txtLastName1.Text = "Lee" : F.txtEmail1.Text = "ann@x.org"
            F.txtFirstName2.Text = "Cy"
            F.txtEmail3.Text = "only@x.org"
            F.btnRefsSave.PerformClick()
            ' Cy was given no last name, so its Lastname comes back as an empty string through
            ' Col.
            Assert.Equal({"Lee", ""}, Col("Select Lastname from WS_Employees order by Employee_ID"))
            Assert.Equal("ann@x.org", ProgramDb.Scalar("Select Email from WS_Employees where Firstname='Ann'"))
            ' The All List employees grid is refreshed by the save as well. The grid's blank
            ' new-row line is not counted.
            Assert.Equal(2, frmAll2.DGRefs.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Contains(": 2 Employees added to database.", Db.Boxes.Shown)

            ' The same fields are saved again. Ann Lee is reported as a duplicate. The 0 count and
            ' the unchanged total of 2 show that Cy is not added a second time either.
            F.btnRefsSave.PerformClick()
            Assert.Contains(": Lee, Ann is already in the database.", Db.Boxes.Shown)
            Assert.Contains(": 0 Employees added to database.", Db.Boxes.Shown)
            Assert.Equal(2, CInt(ProgramDb.Scalar("Select count(*) from WS_Employees")))

            ' Clear empties the text boxes of the employee rows. Only the fields filled above are
            ' checked.
            F.btnRefsClear.PerformClick()
            Assert.Equal("", F.txtFirstName1.Text & F.txtLastName1.Text & F.txtEmail1.Text & F.txtFirstName2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub QuickAddTeamsAndMembershipsGiveAPrimaryTeamToEmployeesWithout()
        ' Memberships need both employees and teams to exist first, so they are saved in that
        ' order, each from its own tab.
        Using Db As ProgramDb = ProgramDb.Opened(), F As formQuickAdd = QuickAdd()
            F.txtFirstName1.Text = "Ann" : F.txtLastName1.Text = "Lee"
            F.txtFirstName2.Text = "Bob" : F.txtLastName2.Text = "Ray"
            F.btnRefsSave.PerformClick()
            F.TC.SelectedTab = F.TeamsTab
            F.txtNN1.Text = "Red" : F.txtNN2.Text = "Blue"
            F.btnTeamSave.PerformClick()
            ' The team titles come back in title order, Blue before Red, whatever order they were
            ' typed in.
            Assert.Equal({"Blue", "Red"}, Col("Select TeamTitle from WS_Teams order by TeamTitle"))

            F.TC.SelectedTab = F.TmemsTab
            F.cmbTMEmp1.Text = "Lee, Ann" : F.cmbTMTeam1.Text = "Blue"
            F.cmbTMEmp2.Text = "Ray, Bob" ' no team: skipped
            F.btnTmemAdd.PerformClick()
            ' Blue's Team_ID is read from the table, so the checks below do not rest on the
            ' auto-number values.
            Dim Blue As Integer = CInt(ProgramDb.Scalar("Select Team_ID from WS_Teams where TeamTitle='Blue'"))
            Assert.Equal({Blue.ToString}, Col("Select Team_ID from WS_TeamMems"))
            ' Ordered by last name, Lee comes before Ray. Lee had no primary team, so the new
            ' membership sets it to Blue. Ray got no membership and keeps 0.
            Assert.Equal({Blue.ToString, "0"}, Col("Select PrimaryTeam_ID from WS_Employees order by Lastname"))
            Assert.Contains(": 1 Employee Team Memberships added to database.", Db.Boxes.Shown)
            ' The item lists are compared as Count - 1 throughout this file, leaving out one entry
            ' besides the stored rows. So 1 here means the in-memory list holds the one new
            ' membership.
            Assert.Equal(1, XTmems.oItems.Count - 1)
        End Using
    End Sub

    <Fact>
    Public Sub QuickAddSitesAllGoToTheOneCustomerPicked()
        Using Db As ProgramDb = ProgramDb.Opened(), F As formQuickAdd = QuickAdd()
            F.TC.SelectedTab = F.CustsTab
            F.txtOrgName1.Text = "Zeta" : F.txtOrgName2.Text = "Acme"
            F.btnOrgsAdd.PerformClick()
            Assert.Contains(": 2 Customers added to database.", Db.Boxes.Shown)

            F.TC.SelectedTab = F.SitesTab
            ' The customer picker lists names in sorted order, Acme before Zeta, though Zeta was
            ' saved first.
            Assert.Equal({"Acme", "Zeta"}, F.cmbSitesCust.Items.Cast(Of String))
            F.cmbSitesCust.SelectedItem = "Zeta"
            ' Site rows 1 and 3 are filled and row 2 is left blank. Both filled rows are saved,
            ' and the blank one is skipped.
            F.txtSiteName1.Text = "Depot" : F.txtSiteName3.Text = "Yard"
            F.btnSitesAdd.PerformClick()
            ' The join checks that every new site is stored under Zeta's Customer_ID. The & is
            ' Access SQL's string join.
            Assert.Equal({"Zeta Depot", "Zeta Yard"}, Col("Select C.CustomerName & ' ' & S.SiteName from WS_Sites S, WS_Customers C where S.Customer_ID=C.Customer_ID order by S.SiteName"))
            Assert.Contains(": 2 Sites added to database.", Db.Boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub QuickAddJobsAtTheDefaultTimeThenAssignsThem()
        ' A job needs an employee, a customer and a customer site, so they are saved first, in
        ' that order.
        Using Db As ProgramDb = ProgramDb.Opened(), F As formQuickAdd = QuickAdd()
            F.txtFirstName1.Text = "Ann" : F.txtLastName1.Text = "Lee"
            F.btnRefsSave.PerformClick()
            F.TC.SelectedTab = F.CustsTab
            F.txtOrgName1.Text = "Acme"
            F.btnOrgsAdd.PerformClick()
            F.TC.SelectedTab = F.SitesTab
            F.txtSiteName1.Text = "Depot"
            F.btnSitesAdd.PerformClick()

            ' The default job time is set before the Jobs tab is selected. The first time picker
            ' then starts at 19:00.
            DBPrefs.strJobTime = "19:00:00"
            F.TC.SelectedTab = F.JobsTab
            Assert.Equal(New TimeSpan(19, 0, 0), F.dtpGameTime1.Value.TimeOfDay)
            ' The same time is now given as 12-hour text. The start saved below is still 7:00 PM.
            DBPrefs.strJobTime = "07:00 PM"
            F.cmbCust1.SelectedItem = "Acme"
            F.cmbCustSite1.SelectedItem = "Depot"
            F.dtpGameDate1.Value = #3/4/2027#
            ' The second job row has a customer but no site, so only the first row is saved.
            F.cmbCust2.SelectedItem = "Acme" ' no site: refused
            F.btnGamesAdd.PerformClick()
            Assert.Equal(#3/4/2027 7:00:00 PM#, CDate(ProgramDb.Scalar("Select JobStartDate from WS_Jobs")))
            ' The end comes one hour after the start: a 7:00 PM start gives 8:00 PM.
            Assert.Equal(#3/4/2027 8:00:00 PM#, CDate(ProgramDb.Scalar("Select JobEndDate from WS_Jobs")))
            Assert.Equal(1, CInt(ProgramDb.Scalar("Select count(*) from WS_Jobs")))
            Assert.Contains(Db.Boxes.Shown, Function(s) s.EndsWith(" has no Customer Site selected."))
            Assert.Contains(": 1 Jobs added to database.", Db.Boxes.Shown)

            F.TC.SelectedTab = F.AsssTab
            ' The job picker holds blank entries besides the one job. Single picks the only
            ' non-blank entry and fails if there is more than one.
            Dim Job As String = F.cmbAssJob1.Items.Cast(Of String).Single(Function(s) s.Trim.Length > 0)
            Assert.Contains("Acme Depot", Job)
            F.cmbAsssEmp1.Text = "Lee, Ann" : F.cmbAssJob1.Text = Job
            F.btnAsssAdd.PerformClick()
            ' The second click repeats the same employee and job. The count stays at 1, and the
            ' message reports the assignment as already in the database.
            F.btnAsssAdd.PerformClick()
            Assert.Equal(1, CInt(ProgramDb.Scalar("Select count(*) from WS_Assignments")))
            Assert.Contains(Db.Boxes.Shown, Function(s) s.StartsWith(": Job Assignment ") AndAlso s.EndsWith(" is already in the database."))
            Assert.Equal(1, XAsss.oItems.Count - 1)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingQuickAddShownAsADialogGivesBackTheWindowsBehind()
        ' The timer fires while ShowDialog runs its modal loop, which disables the other windows
        ' of the thread. It clicks Close, so ShowDialog returns and the test can check that Behind
        ' is enabled again.
        Using Db As ProgramDb = ProgramDb.Opened(), Behind As New Form, F As New formQuickAdd, Tm As New Timer With {.Interval = 300}
            Behind.Show()
            AddHandler Tm.Tick, Sub()
                                    Tm.Stop()
                                    F.btnRefsClose.PerformClick()
                                End Sub
            Tm.Start()
            F.ShowDialog()
            Assert.True(Behind.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AddRenameAndSwitchCompanies()
        ' Adding a company also makes it the current one. Cmp_ID and Company_Code are the shared
        ' values reached through the imported clsGlobals.
        Using Db As ProgramDb = ProgramDb.Opened(), F As formCompanys = Companys()
            F.txtCompanyCode.Text = "West"
            F.btnAdd.PerformClick()
            Dim West As Integer = CInt(ProgramDb.Scalar("Select Cmp_ID from WS_Companys where Company_Code='West'"))
            Assert.Equal(West, Cmp_ID)
            Assert.Equal("West", Company_Code)
            ' The current company is stored as a preference row that belongs to Cmp_ID 0, not to
            ' any one company.
            Assert.Equal(West.ToString, ProgramDb.Scalar("Select Valu from WS_Preferences where KeyName='Current_Cmp_ID' and Cmp_ID=0"))

            F.btnAdd.PerformClick() ' taken: the code becomes the highest Cmp_ID + 1
            ' After the second add, the codes are 1, 3 and West, so the generated code here is 3.
            Assert.Equal({"1", "3", "West"}, Col("Select Company_Code from WS_Companys order by Company_Code"))
            F.txtCompanyCode.Text = "O'Neil"
            ' An apostrophe in a company code is refused with a message, and no row is added.
            F.btnAdd.PerformClick()
            Assert.Contains(": No 's allowed.", Db.Boxes.Shown)

            F.ddlCompanys.SelectedItem = "West"
            ' A code of only a space counts as blank and is refused.
            F.txtCompanyCode.Text = " "
            F.btnSave.PerformClick()
            Assert.Contains(": Company Code cannot be Blank ('')", Db.Boxes.Shown)
            F.txtCompanyCode.Text = "WestCo"
            F.btnSave.PerformClick()
            ' The rename changes the stored row and also the shared Company_Code of the current
            ' company.
            Assert.Equal("WestCo", ProgramDb.Scalar("Select Company_Code from WS_Companys where Cmp_ID=" & West))
            Assert.Equal("WestCo", Company_Code)
            F.txtCompanyCode.Text = "1"
            ' "1" is the code of the other company, so this rename is refused. The stored code
            ' stays WestCo.
            F.btnSave.PerformClick()
            Assert.Contains(Db.Boxes.Shown, Function(s) s.StartsWith("Company not renamed."))
            Assert.Equal("WestCo", ProgramDb.Scalar("Select Company_Code from WS_Companys where Cmp_ID=" & West))

            ' The employee is inserted directly for company 1. Switching to that company reloads
            ' the employee list, which then holds that one row.
            Dbo.GenNonQuerySql("Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (1,'Ann','Lee',1)")
            F.ddlCompanys.SelectedItem = "1"
            Assert.Equal(1, Cmp_ID)
            Assert.Equal(1, XEmployees.oItems.Count - 1)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteTakesTheCompanysRowsAndKeepsOneCompany()
        Using Db As ProgramDb = ProgramDb.Opened(), F As formCompanys = Companys()
            F.txtCompanyCode.Text = "West"
            F.btnAdd.PerformClick()
            ' Adding West made it current, so Cmp_ID now holds West's id.
            Dim West As Integer = Cmp_ID
            Dbo.GenNonQuerySql("Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (1,'Wes','Tern'," & West & ")")
            Dbo.GenNonQuerySql("Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (1,'Ann','Lee',1)")
            ' The inserts above bypass the item lists, so the lists are loaded again before the
            ' delete.
            frmAll2.InitAllItemsTables()
            ' Delete removes the shown company, West, together with its employee. Company 1 and
            ' Lee are kept.
            F.btnDelete.PerformClick()
            Assert.Contains("Company Deleted: Company West deleted.", Db.Boxes.Shown)
            Assert.Equal({"1"}, Col("Select Company_Code from WS_Companys"))
            Assert.Equal({"Lee"}, Col("Select Lastname from WS_Employees"))

            F.ddlCompanys.SelectedItem = "1"
            ' When the last company is deleted, its rows go too and a fresh company "1" is added,
            ' so one company always remains.
            F.btnDelete.PerformClick()
            Assert.Contains(Db.Boxes.Shown, Function(s) s.EndsWith("Must have at least one Company.  New Company: '1' added."))
            Assert.Equal({"1"}, Col("Select Company_Code from WS_Companys"))
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select count(*) from WS_Employees")))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteTakesTheDisplayedCompany()
        Using Db As ProgramDb = ProgramDb.Opened()
            ' The current code is not in the list, so the list shows its first company, East.
            For Each Stmt As String In {"Update WS_Companys set Company_Code='Main' where Cmp_ID=1",
                "Insert into WS_Companys (Company_Code) values ('East')",
                "Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (1,'Ann','Lee',1)"}
                Dbo.GenNonQuerySql(Stmt)
            Next
            Using F As formCompanys = Companys()
                ' The delete acts on the company the list shows, East, not on company 1 whose code
                ' is now Main.
                Assert.Equal("East", F.ddlCompanys.Text)
                F.btnDelete.PerformClick()
            End Using
            Assert.Contains("Company Deleted: Company East deleted.", Db.Boxes.Shown)
            Assert.Equal({"Main"}, Col("Select Company_Code from WS_Companys"))
            ' Only East's rows are removed, so Main and Lee remain.
            Assert.Equal({"Lee"}, Col("Select Lastname from WS_Employees"))
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesOnlyTheCurrentCompany()
        Using Db As ProgramDb = ProgramDb.Opened(), F As formCompanys = Companys()
            ' East is added as the second company, and Eve belongs to it. Everything else is
            ' inserted for company 1, the current one.
            For Each Stmt As String In {"Insert into WS_Companys (Company_Code) values ('East')",
                "Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (1,'Ann','Lee',1)",
                "Insert into WS_Customers (DID,CustomerName,Cmp_ID) values (1,'Acme',1)",
                "Insert into WS_Announcements (Cmp_ID) values (1)",
                "Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (1,'Eve','Ost',2)"}
                Dbo.GenNonQuerySql(Stmt)
            Next
            frmAll2.InitAllItemsTables()
            ' Clear removes the current company's employees, customers and announcements but keeps
            ' both companies. Eve's row, in company 2, stays.
            F.btnClear.PerformClick()
            Assert.Equal({"2"}, Col("Select Cmp_ID from WS_Employees"))
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select count(*) from WS_Customers")) + CInt(ProgramDb.Scalar("Select count(*) from WS_Announcements")))
            Assert.Equal(0, XEmployees.oItems.Count - 1)
            Assert.Equal(2, CInt(ProgramDb.Scalar("Select count(*) from WS_Companys")))
        End Using
    End Sub

    <Fact>
    Public Sub StatsCountTheCurrentCompanyAndLeaveOutTeamsWhenOff()
        Using Db As ProgramDb = ProgramDb.Opened()
            Dbo.GenNonQuerySql("Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID) values (1,'Ann','Lee',1)")
            Dbo.GenNonQuerySql("Insert into WS_Teams (DID,TeamTitle,Cmp_ID) values (1,'Red',1)")
            frmAll2.InitAllItemsTables()
            ' The summary is shown as a message box, and the last message shown is checked.
            ShowDBCompanyStats()
            Dim Box As String = Db.Boxes.Shown.Last
            Assert.StartsWith("Opened Database Company Summary Status: DBMS: Access", Box)
            Assert.Contains("Number of Companies: 1", Box)
            ' The counts are padded with spaces before each line end, so the checks use regular
            ' expressions.
            Assert.Matches("Number of Employees:\s+1\r\n", Box)
            Assert.Matches("Number of Employee Teams:\s+1\r\n", Box)

            DBPrefs.bEnableTeams = False
            ShowDBCompanyStats()
            ' Teams are turned back on before the check, so a failing assert does not leave them
            ' off for later tests.
            DBPrefs.bEnableTeams = True
            Assert.DoesNotContain("Teams", Db.Boxes.Shown.Last)
        End Using
    End Sub
End Class
