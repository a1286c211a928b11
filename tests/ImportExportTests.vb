Imports WorkSched

Public Class ImportExportTests

    ' A workbook as the Excel stand-in writes it (.xlsx content under an .xls name): one sheet, a row of column names, then the rows.
    Private Shared Function Workbook(ByVal FileName As String, ByVal Sheet As String, ByVal ParamArray Rows()() As Object) As String
        ' Excel is driven through late-bound COM, so each member call on X and B is resolved at
        ' run time; this needs late binding allowed and an application registered as
        ' Excel.Application.
        Dim X As Object = CreateObject("Excel.Application")
        Dim B As Object = X.Workbooks.Add
        B.Worksheets(1).Name = Sheet
        For i As Integer = 0 To Rows.Length - 1
            ' Each array fills one worksheet row from column A; Resize widens the one-cell range
            ' to the array's length, so a five-item row fills A to E.
            B.Worksheets(1).Range("A" & (i + 1)).Resize(1, Rows(i).Length).Value = Rows(i)
        Next
        ' SaveAs is given no format, so the saved format follows the application's default rather
        ' than the file's extension.
        B.SaveAs(FileName)
        X.Quit()
        Return FileName
    End Function

    ' A sheet of a workbook read as the program reads one (GetExcelDatatable): the first row gives the column names.
    Private Shared Function Sheet(ByVal FileName As String, ByVal Name As String) As DataTable
        Dim T As New DataTable
        Using Cnn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & FileName & ";Extended Properties=""Excel 12.0;HDR=YES;""")
            ' The "$" after the sheet name addresses the whole worksheet through the ACE Excel
            ' provider; Fill opens and closes the connection itself.
            Call New OleDbDataAdapter("Select * From [" & Name & "$]", Cnn).Fill(T)
        End Using
        Return T
    End Function

    ' Files > Export > Employee Schedules > Excel, from the default folder: a No to replacing a schedule file keeps it.
    <Fact>
    Public Sub ScheduleExportKeepsAFileTheUserWillNotReplace()
        ' Five export preferences are saved because the export run may change the shared Pref
        ' object; they are restored in the Finally below.
        Dim P As clsPrefClass = clsGlobals.Pref, Saved As Boolean() = {P.bExportUseDefaultDir, P.bExportSelectItems, P.bExportAutoReplaceFiles, P.bExportInform, P.bExportSelectFlds}
        Using Db As ProgramDb = ProgramDb.Opened(), Tm = Mail.OnDialog("formEmpSchedExportOptions", Sub(F)
                                                                                                        For Each C In F.Controls.OfType(Of CheckBox)
                                                                                                            ' Only the default-directory and notify checkboxes
                                                                                                            ' end up ticked; every other checkbox of the options
                                                                                                            ' dialog is cleared before OK.
                                                                                                            C.Checked = C.Name = "chkDefaultDirectory" OrElse C.Name = "chkNotifyNumberOfJobs"
                                                                                                        Next
                                                                                                        F.Controls.OfType(Of Button).First(Function(b) b.Name = "btnOK").PerformClick()
                                                                                                    End Sub)
            AddEmps()
            ProgramDb.Exec("Insert into WS_Jobs (DID,JobTitle,Site_ID,JobStartDate,JobEndDate,Status,Cmp_ID) values (1,'Paint',0,?,?,'Open',1)", Today.AddDays(1), Today.AddDays(1).AddHours(2))
            ' One assignment for employee 1, Ann, on a job tomorrow, so hers is the schedule the
            ' export writes.
            ProgramDb.Exec("Insert into WS_Assignments (DID,Job_ID,Employee_ID,Pos,Cmp_ID) values (1,1,1,0,1)")
            ' The rows were inserted by SQL, so the in-memory job and assignment lists are
            ' reloaded before the tables are rebuilt.
            clsGlobals.XJobs.GetItemsFromDB() : clsGlobals.XAsss.GetItemsFromDB() : clsGlobals.XJobs.GetItemsFromDB()
            clsGlobals.frmAll2.InitAllTables()
            P.RefExDir = Db.Dir
            ' The name joins first name, last name and "Sched" with underscores plus the preferred
            ' extension, e.g. Ann_Lee_Sched.xlsx when ExcelExt is xlsx.
            Dim Kept As String = Path.Combine(Db.Dir, "Ann_Lee_Sched." & P.ExcelExt)
            File.WriteAllText(Kept, "kept")
            ' No answers the replace prompt, so the file written above must survive the export.
            Db.Boxes.Answer = "No"
            Try
                ProgramDb.Raise(clsGlobals.frmMain, "mnuRefSchedExcel_Click")
            Finally
                ' Restoring in Finally keeps the preferences intact for later tests even when the
                ' raised click throws.
                P.bExportUseDefaultDir = Saved(0) : P.bExportSelectItems = Saved(1) : P.bExportAutoReplaceFiles = Saved(2) : P.bExportInform = Saved(3) : P.bExportSelectFlds = Saved(4)
            End Try
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Replace Existing File"))
            Assert.Equal("kept", File.ReadAllText(Kept))
        End Using
    End Sub

    Private Shared Sub AddEmps()
        ' Three employees with DIDs 1 to 3: Lee and Fox in Erie, Ray in Reno.
        ProgramDb.Exec("Insert into WS_Employees (DID,Firstname,Lastname,City,Cmp_ID) values (1,'Ann','Lee','Erie',1)")
        ProgramDb.Exec("Insert into WS_Employees (DID,Firstname,Lastname,City,Cmp_ID) values (2,'Bob','Ray','Reno',1)")
        ProgramDb.Exec("Insert into WS_Employees (DID,Firstname,Lastname,City,Cmp_ID) values (3,'Cy','Fox','Erie',1)")
        ' The flag is set before InitItemsTables so the grid picks up the SQL inserts.
        clsGlobals.blnEmpsChanged = True
        clsGlobals.frmAll2.InitItemsTables()
    End Sub

    ' Answers the column chooser an export opens: Columns ticked in that order, comma text, and Ok, or
    ' Cancel when no columns are given. Its caption goes into Seen.
    Private Shared Function Chooser(ByVal Seen As List(Of String), ByVal ParamArray Columns() As String) As Timer
        ' A Windows Forms timer ticks on the UI thread, so it can answer the chooser while the
        ' export waits on it; the caller's Using disposes it afterwards.
        Dim Tm As New Timer With {.Interval = 50}
        AddHandler Tm.Tick, Sub()
                                For Each F As ExcelExport2 In Application.OpenForms.OfType(Of ExcelExport2).Where(Function(x) x.Visible).ToList
                                    Seen.Add(F.Text)
                                    ' Everything is unticked first, so only the named columns end
                                    ' up checked, in the order given.
                                    F.btnUnSelectAll.PerformClick()
                                    F.rbComma.Checked = True
                                    For Each C As String In Columns
                                        ' A name not in the column list is skipped without
                                        ' failing.
                                        If F.lbColumns.Items.IndexOf(C) >= 0 Then F.lbColumns.SetItemChecked(F.lbColumns.Items.IndexOf(C), True)
                                    Next
                                    ' No columns given means Cancel, which lets a test run an
                                    ' export up to its chooser without writing a file.
                                    If Columns.Length = 0 Then F.btnCancel.PerformClick() Else F.btnOK.PerformClick()
                                Next
                            End Sub
        Tm.Start()
        Return Tm
    End Function

    <Fact>
    Public Sub EmployeesImportFromAnExcelWorkbook()
        Using Db As ProgramDb = ProgramDb.Opened()
            Db.Boxes.FileName = Workbook(Path.Combine(Db.Dir, "Staff.xls"), "Staff", {"Firstname", "Last Name", "City", "StartDate", "HourlyRate"},
                                         {"Ann", "Lee", "Erie", #1/2/2020#, 12.5}, {"Bob", "Ray", Nothing, Nothing, 10}, {Nothing, Nothing, "Reno", Nothing, 9})
            ProgramDb.Raise(clsGlobals.frmMain, "mnuFromExcel_Click")
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("2 Employees Added to the Database."))
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("1 Employees Not Added because they did not have Title/Name."))
            ' The "Last Name" header, with its space, still has to fill Lastname, or this lookup
            ' finds nothing.
            Assert.Equal(#1/2/2020#, CDate(ProgramDb.Scalar("Select StartDate from WS_Employees where Lastname='Lee' and Firstname='Ann' and City='Erie'")))
            Assert.Equal(10.0, CDbl(ProgramDb.Scalar("Select HourlyRate from WS_Employees where Lastname='Ray'")))
            ' The grid shows the two added employees after the import.
            Assert.Equal(2, clsGlobals.frmAll2.DGRefs.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ListExportToExcelWritesTheGridRowsUnderTheChosenColumns()
        Using Db As ProgramDb = ProgramDb.Opened()
            Dim Seen As New List(Of String)
            AddEmps()
            ' The Erie filter leaves Lee and Fox, the two rows the sheet must hold.
            clsGlobals.frmAll2.cmbCityRefs.SelectedItem = "Erie"
            Using Chooser(Seen, "Lastname", "City")
                ProgramDb.Raise(clsGlobals.frmMain, "mnuRefsExcel_Click")
            End Using
            Assert.Equal({"Employees Excel Export"}, Seen)
            ' The export is read back from Book1.xlsx, sheet Employees, in the test folder.
            Dim T As DataTable = Sheet(Path.Combine(Db.Dir, "Book1.xlsx"), "Employees")
            Assert.Equal({"Lastname", "City"}, T.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
            ' Row order must match the grid's: each grid row's last name and city against the
            ' sheet's first two columns.
            Assert.Equal(clsGlobals.frmAll2.DGRefs.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Lastname").Value & " " & r.Cells("City").Value),
                         T.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1)))
            Assert.Equal(2, T.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ListExportToATextFileTakesTheDefaultName()
        Dim Html As Boolean = clsGlobals.bTextFilesAsHtml
        Using Db As ProgramDb = ProgramDb.Opened()
            Dim Seen As New List(Of String)
            AddEmps()
            ' The database folder as the program's preferences write it ("/" & "WorkScheduler\Databases"), and the
            ' database name its file dialog gives in that folder.
            clsGlobals.Pref.DBDir = "/" & Db.Dir.Substring(1).Replace("/", "\")
            clsGlobals.Dbo.CloseDB()
            clsGlobals.Dbo.DbName = clsGlobals.Pref.DBDir & "/Test.mdb"
            ' The database is reopened under the new name, since the default export names below
            ' start with "Test".
            Assert.True(clsGlobals.Dbo.Open())
            Using Chooser(Seen, "Lastname", "City")
                ' The same export runs twice, as HTML and then as plain text, answering the
                ' chooser the same way each time.
                clsGlobals.bTextFilesAsHtml = True
                ProgramDb.Raise(clsGlobals.frmMain, "mnuRefsText_Click")
                clsGlobals.bTextFilesAsHtml = False
                ProgramDb.Raise(clsGlobals.frmMain, "mnuRefsText_Click")
            End Using
            clsGlobals.bTextFilesAsHtml = Html
            Assert.Equal({"Employees Text Export", "Employees Text Export"}, Seen)
            ' The box ending must name the default HTML file, built from the database name and the
            ' list.
            Assert.Contains(Db.Boxes.Shown, Function(b) b.EndsWith(": Test_Employees.html"))
            Assert.Equal("<table><tr><td><b>Lastname</b></td><td><b>City</b></td></tr>", File.ReadLines(Path.Combine(Db.Dir, "Test_Employees.html")).First)
            Assert.Contains("<tr><td>Ray</td><td>Reno</td></tr>", File.ReadAllText(Path.Combine(Db.Dir, "Test_Employees.html")))
            ' With no filter all three employees appear in last-name order under a comma-separated
            ' header, as the chooser selected comma text.
            Assert.Equal({"Lastname,City", "Fox,Erie", "Lee,Erie", "Ray,Reno"}, File.ReadAllLines(Path.Combine(Db.Dir, "Test_Employees.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub TabListButtonsExportTheListOfTheTabWhoseCaptionCarriesACount()
        Using Db As ProgramDb = ProgramDb.Opened()
            Dim Seen As New List(Of String)
            clsGlobals.frmAll2.TC.SelectedTab = clsGlobals.frmAll2.CustomersTab
            ' The tab caption carries the list's row count, 0 for an empty customer list.
            Assert.Equal("Customers (0)", clsGlobals.frmAll2.TC.SelectedTab.Text)
            ' No columns are given, so both choosers are cancelled and neither export writes a
            ' file.
            Using Chooser(Seen)
                ProgramDb.Raise(clsGlobals.frmMain, "tsbExcelCurrentTab_Click")
                ProgramDb.Raise(clsGlobals.frmMain, "tsbListCurrentTab_Click")
            End Using
            Assert.Equal({"Customers Excel Export", "Customers Text Export"}, Seen)
            ' The text export still asks for a file name, with this prompt, before its chooser.
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Enter the Text file to Export the Customers to.: "))
        End Using
    End Sub

    <Fact>
    Public Sub ImportedRowsAlreadyInTheDatabaseAreCountedAsExistingAndNotAddedTwice()
        Using Db As ProgramDb = ProgramDb.Opened()
            AddEmps()
            ' Lee and Fox already exist from AddEmps; only Kay is new.
            Db.Boxes.FileName = Workbook(Path.Combine(Db.Dir, "Staff.xlsx"), "Staff", {"Firstname", "Lastname"}, {"Ann", "Lee"}, {"Dee", "Kay"}, {"Cy", "Fox"})
            ProgramDb.Raise(clsGlobals.frmMain, "mnuFromExcel_Click")
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("1 Employees Added to the Database."))
            ' The existing-rows message must name both skipped employees as "Last, First".
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("2 Employees already Exist in the Database.") And b.Contains("Lee, Ann") And b.Contains("Fox, Cy"))
            Assert.Equal(1, CInt(ProgramDb.Scalar("Select count(*) from WS_Employees where Lastname='Lee'")))
            ' Three from AddEmps plus Kay: no imported row is added twice.
            Assert.Equal(4, CInt(ProgramDb.Scalar("Select count(*) from WS_Employees")))
        End Using
    End Sub

    ' Rows naming two teams not in the database: each employee goes on the team its row names, and
    ' each new team takes the next team DID, whatever an earlier import left.
    <Fact>
    Public Sub EmployeesImportPutsEachOnTheNewTeamItsRowNames()
        Using Db As ProgramDb = ProgramDb.Opened()
            ' Automatic next DIDs are turned off, yet the teams below must still be numbered 1 and
            ' 2.
            clsGlobals.XTeams.bCreateNextDIDs = False
            Db.Boxes.FileName = Path.Combine(Db.Dir, "Staff.txt")
            File.WriteAllLines(Db.Boxes.FileName, {"Firstname,Lastname,PrimaryTeam", "Bo,Ames,Blue Crew", "Clara,Diaz,Red Crew", "Di,Cole,Blue Crew"})
            ProgramDb.Raise(clsGlobals.frmMain, "mnuFromText_Click")
            Assert.Equal({"Ames Blue Crew", "Cole Blue Crew", "Diaz Red Crew"}, clsGlobals.Dbo.GetTab("Select E.Lastname, T.TeamTitle from WS_Employees E inner join WS_Teams T on E.PrimaryTeam_ID=T.Team_ID order by E.Lastname", "T").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1)))
            ' New teams are numbered in the order their titles first appear: Blue Crew, from row
            ' one, gets DID 1.
            Assert.Equal({"1 Blue Crew", "2 Red Crew"}, clsGlobals.Dbo.GetTab("Select DID, TeamTitle from WS_Teams order by DID", "T").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1)))
            ' A fixed-width file whose last field is shorter than its header is read as far as it goes.
            File.WriteAllLines(Db.Boxes.FileName, {"Firstname  Lastname", "Eve        Lin"})
            ProgramDb.Raise(clsGlobals.frmMain, "mnuFromText_Click")
            Assert.Equal(1, CInt(ProgramDb.Scalar("Select count(*) from WS_Employees where Firstname='Eve' and Lastname='Lin'")))
        End Using
    End Sub

    ' An Access import into an empty list keeps the source's DIDs; the next import numbers its rows after them.
    <Fact>
    Public Sub EmployeesImportedAfterAnAccessImportTakeTheNextDIDs()
        Using Db As ProgramDb = ProgramDb.Opened()
            AddEmps()
            Dim Src As String = Path.Combine(Db.Dir, "Src.mdb")
            ' The copy holds the three AddEmps employees with DIDs 1 to 3.
            File.Copy(clsGlobals.Dbo.DbName, Src)
            ProgramDb.Exec("Delete from WS_Employees")
            clsGlobals.blnEmpsChanged = True
            ' The table is emptied and the list reloaded, so the Access import goes into an empty
            ' list.
            clsGlobals.frmAll2.InitItemsTables()
            Db.Boxes.FileName = Src
            ProgramDb.Raise(clsGlobals.frmMain, "mnuFromAccess_Click")
            Db.Boxes.FileName = Path.Combine(Db.Dir, "Staff.txt")
            File.WriteAllLines(Db.Boxes.FileName, {"Firstname,Lastname", "Dee,Kay"})
            ProgramDb.Raise(clsGlobals.frmMain, "mnuFromText_Click")
            ' Kay follows the imported DIDs 1 to 3, so she gets 4.
            Assert.Equal(4, CInt(ProgramDb.Scalar("Select DID from WS_Employees where Lastname='Kay'")))
        End Using
    End Sub

    ' Import > Employee Teams of a title already in the company updates that team, keeping its members and DID.
    <Fact>
    Public Sub TeamsImportUpdatesAnExistingTeamKeepingItsMembersAndDID()
        Using Db As ProgramDb = ProgramDb.Opened()
            AddEmps()
            ProgramDb.Exec("Insert into WS_Teams (Cmp_ID,DID,TeamLead_ID,TeamTitle,TeamType) values (1,1,0,'Red','A')")
            ' Team Red, DID 1, type A, has employee 1 as member.
            ProgramDb.Exec("Insert into WS_TeamMems (Cmp_ID,DID,Team_ID,Employee_ID) values (1,1,1,1)")
            clsGlobals.blnTeamsChanged = True
            clsGlobals.frmAll2.InitItemsTables()
            Db.Boxes.FileName = Workbook(Path.Combine(Db.Dir, "Teams.xlsx"), "Teams", {"TeamTitle", "TeamType"}, {"Red", "B"})
            ProgramDb.Raise(clsGlobals.frmMain, "tsmiImportTeamsExcel_Click")
            Assert.Equal("B", ProgramDb.Scalar("Select TeamType from WS_Teams where TeamTitle='Red'"))
            ' The update keeps DID 1 and adds no second team row.
            Assert.Equal(1, CInt(ProgramDb.Scalar("Select DID from WS_Teams")))
            ' The membership added above must survive the update.
            Assert.Equal(1, CInt(ProgramDb.Scalar("Select count(*) from WS_TeamMems where Team_ID=1")))
        End Using
    End Sub
End Class
