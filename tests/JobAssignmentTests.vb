Imports WorkSched

''' <summary>
''' Jobs and job assignments: the job and assignment dialogs' save and delete paths and the All List
''' form's Jobs and Job Assignments tabs, on a new database with two employees, a customer and a site.
''' </summary>
Public Class JobAssignmentTests

    ''' <summary>
    ''' Seeds two active employees (IDs 1 and 2), customer 1 and its site 1 with fixed IDs so the
    ''' tests can name them in SQL and in combo text, then reloads the lists so the new rows show up
    ''' in them.
    ''' </summary>
    Private Shared Sub Seed(ByVal Db As ProgramDb)
        For Each Stmt As String In {"Insert into WS_Employees (DID,Firstname,Lastname,ActiveFlag,Cmp_ID) values (1,'Ann','Ames','Y',1)",
                                    "Insert into WS_Employees (DID,Firstname,Lastname,ActiveFlag,Cmp_ID) values (2,'Bob','Brown','Y',1)",
                                    "Insert into WS_Customers (DID,CustomerName,Cmp_ID) values (1,'Acme',1)",
                                    "Insert into WS_Sites (DID,Customer_ID,SiteName,Cmp_ID) values (1,1,'Field1',1)"}
            clsGlobals.Dbo.GenNonQuerySql(Stmt)
        Next
        ' The rows go straight into the database, so the in-memory lists and the All List form's
        ' grids only show them after this reload.
        Reload()
    End Sub

    ' The lists in the order OpenDatabase loads them, then the All List form's tables.
    Private Shared Sub Reload()
        ' Employees, customers and sites load first, before the jobs and assignments that point to
        ' them.
        clsGlobals.XEmployees.GetItemsFromDB() : clsGlobals.XCustomers.GetItemsFromDB() : clsGlobals.XSites.GetItemsFromDB()
        clsGlobals.XJobs.GetItemsFromDB() : clsGlobals.XAsss.GetItemsFromDB() : clsGlobals.XJobs.GetItemsFromDB()
        ' The All List form's tables are rebuilt and the form shown, so the tests can read its
        ' grids afterwards.
        clsGlobals.frmAll2.InitAllTables()
        clsGlobals.frmAll2.Show()
    End Sub

    ' A job as formJobAddEdit.SaveItem writes it (clsJob.AddtoDB), with an assignment per employee (clsAss.AddtoDB).
    Private Shared Function AddJob(ByVal Title As String, ByVal Status As String, ByVal Start As Date, ParamArray Emps As Integer()) As Integer
        ' Every job is on site 1 and lasts two hours from Start.
        Dim J As New clsJob With {.Site_ID = 1, .JobTitle = Title, .Status = Status, .JobStartDate = Start, .JobEndDate = Start.AddHours(2)}
        J.AddtoDB(False, True)
        For Each Emp In Emps
            ' Employee 1 gets 2 hours worked and any other employee gets 0; the Assignments tab
            ' test filters on that difference.
            Dim A As New clsAss With {.Job_ID = J.ItemID, .Employee_ID = Emp, .HoursWorked = If(Emp = 1, 2, 0)}
            A.AddtoDB(False, True)
        Next
        ' Reload puts the new job and its assignments into the lists and the All List grids.
        Reload()
        ' ItemID is read after AddtoDB, and the tests use it as the job's Job_ID in their SQL.
        Return J.ItemID
    End Function

    Private Shared Function Scalar(ByVal Sql As String) As String
        ' Returns the first column of the first row as text; a query with no rows throws, so
        ' callers ask for counts where a row may be missing.
        Return clsGlobals.Dbo.GetTab(Sql, "T").Rows(0)(0).ToString
    End Function

    <Fact>
    Public Sub JobDialogAddsEditsAndDeletesAJobWithItsAssignments()
        Using Db As New ProgramDb
            Seed(Db)
            ' JobForm(0) gives a dialog with no job loaded, so this save adds a new one.
            Dim F = JobForm(0)
            ' The site is chosen by its customer name and site name together, as Seed created
            ' them.
            F.cmbCustomerSite.Text = "Acme Field1"
            ' Employees are listed as "Lastname, Firstname".
            F.lbEmpAssigned.Items.Add("Ames, Ann") : F.lbEmpAssigned.Items.Add("Brown, Bob")
            F.cmdSave.PerformClick()
            Dim ID = CInt(Scalar("Select Job_ID from WS_Jobs"))
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Job Added"))
            ' Both new assignments are expected to be written with 1 hour worked, not the 2 hours
            ' AddJob would give.
            Assert.Equal("2", Scalar("Select count(*) from WS_Assignments where Job_ID=" & ID & " and HoursWorked=1"))
            Assert.True(clsGlobals.XJobs.oItems.Contains(ID))
            F.Close()

            ' Reopening the saved job lets the same dialog edit it. Bob's removal from the list
            ' must delete his assignment row, and Ann's row must be rewritten in place.
            F = JobForm(ID)
            F.lbEmpAssigned.Items.Remove("Brown, Bob")
            F.cmbStatus.Text = "Done"
            ' Mon 22:00 to Thu 06:00 is 2 days 8 hours: 2*8 + 8 hours worked.
            F.dtpJobStartDate.Value = #3/1/2027 10:00:00 PM# : F.dtpJobEndDate.Value = #3/4/2027 6:00:00 AM#
            F.cmdSave.PerformClick()
            Assert.Equal("Done", Scalar("Select Status from WS_Jobs"))
            Assert.Equal("24", Scalar("Select HoursWorked from WS_Assignments where Employee_ID=1"))
            ' Ann keeps exactly one assignment on the job, so the edit updates her row rather than
            ' adding a second one.
            Assert.Equal("1", Scalar("Select count(*) from WS_Assignments where Employee_ID=1 and Job_ID=" & ID))
            Assert.Equal("0", Scalar("Select count(*) from WS_Assignments where Employee_ID=2"))

            ' ShowItem loads the job before the delete. The delete must remove the job row, its
            ' assignments and its entry in XJobs.
            F.ShowItem = ID
            F.cmdDelete.PerformClick()
            Assert.Equal("0", Scalar("Select count(*) from WS_Jobs"))
            Assert.Equal("0", Scalar("Select count(*) from WS_Assignments"))
            Assert.False(clsGlobals.XJobs.oItems.Contains(ID))
            F.Close()
        End Using
    End Sub

    <Fact>
    Public Sub JobDialogClosesAfterYesToSaveTheChanges()
        Using Db As New ProgramDb
            Seed(Db)
            ' The job has no assignments. Changing its status and pressing Close, with the message
            ' box answered yes, must save the change and also hide the dialog.
            Dim F = JobForm(AddJob("Job A", "ToDo", Date.Today.AddDays(1).AddHours(9)))
            F.cmbStatus.Text = "Done"
            F.cmdClose.PerformClick()
            ' Visibility is read before F.Close, which would hide the dialog anyway.
            Dim Closed = Not F.Visible
            F.Close()
            Assert.Equal("Done", Scalar("Select Status from WS_Jobs"))
            Assert.True(Closed)
        End Using
    End Sub

    <Fact>
    Public Sub JobDialogRefusesAJobWithoutSiteOrWithAConflictingEmployee()
        Using Db As New ProgramDb
            Seed(Db)
            ' Ann's Busy job runs tomorrow from 19:00 to 21:00.
            Dim Busy = AddJob("Busy", "ToDo", Date.Today.AddDays(1).AddHours(19), 1)
            Dim F = JobForm(0)
            ' This save has no site yet, so it is refused with the site message.
            F.cmdSave.PerformClick()
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Job Not Saved.") And b.Contains("Site is not assigned yet."))

            ' The new job's default time (tomorrow at the preferred job time) meets the job Ann already has.
            F.cmbCustomerSite.Text = "Acme Field1"
            ' A start at 19:30 falls inside Ann's 19:00 to 21:00 job.
            F.dtpJobStartTime.Value = Date.Today.AddDays(1).AddHours(19.5)
            F.lbEmpAssigned.Items.Add("Ames, Ann")
            F.cmdSave.PerformClick()
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Job Not Saved.") And b.Contains("Ames, Ann has a time conflict"))
            ' Only the Busy job exists, so neither refused save wrote a row.
            Assert.Equal("1", Scalar("Select count(*) from WS_Jobs"))
            F.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AssignmentDialogAddsEditsDeletesAndRefusesMissingFieldsOrABusyEmployee()
        Using Db As New ProgramDb
            Seed(Db)
            ' Job A is the first job in a new database, so it gets JID 1, which the combo text
            ' below depends on.
            Dim J = AddJob("Job A", "ToDo", Date.Today.AddDays(2).AddHours(9))
            Dim F = AssForm(0)
            ' With no job and no employee chosen, one message lists both missing fields.
            F.cmdSave.PerformClick()
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Assignment Not Saved.") And b.Contains("Job Title has not been selected.") And b.Contains("Employee has not been selected."))

            ' Ann already works Job B at the same time.
            AddJob("Job B", "ToDo", Date.Today.AddDays(2).AddHours(9), 1)
            F.cmbJobTitle.Text = "Job A (JID:1)"
            F.cmbEmp.Text = "Ames, Ann"
            F.cmdSave.PerformClick()
            ' Ann is refused because she already works Job B at 09:00 on the same day.
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Assignment Not Saved.") And b.Contains("Employee is not available."))
            Assert.Equal("0", Scalar("Select count(*) from WS_Assignments where Job_ID=" & J))

            ' Bob has no other job at that time, so the same job saves with him.
            F.cmbEmp.Text = "Brown, Bob"
            F.cmdSave.PerformClick()
            Dim ID = CInt(Scalar("Select Assign_ID from WS_Assignments where Job_ID=" & J & " and Employee_ID=2"))
            Assert.True(clsGlobals.XAsss.oItems.Contains(ID))

            ' The saved assignment is reloaded, and checking chkCRef1 then saving must set
            ' Confirmed to 'Y'.
            F.ShowItem = ID
            F.chkCRef1.Checked = True
            F.cmdSave.PerformClick()
            Assert.Equal("Y", Scalar("Select Confirmed from WS_Assignments where Assign_ID=" & ID))

            ' The assignment is reloaded again before the delete, which must remove both its row
            ' and its entry in XAsss.
            F.ShowItem = ID
            F.cmdDelete.PerformClick()
            Assert.Equal("0", Scalar("Select count(*) from WS_Assignments where Job_ID=" & J))
            Assert.False(clsGlobals.XAsss.oItems.Contains(ID))
            F.Close()
        End Using
    End Sub

    <Fact>
    Public Sub JobsTabFiltersAndDeletesOneDisplayedOrAll()
        Using Db As New ProgramDb
            Seed(Db)
            ' Job A has Ann and Bob, Job B has Ann only, and Job C has nobody; they start on days
            ' 1, 3 and 5.
            Dim A = AddJob("Job A", "ToDo", Date.Today.AddDays(1).AddHours(9), 1, 2)
            Dim B = AddJob("Job B", "Done", Date.Today.AddDays(3).AddHours(9), 1)
            Dim C = AddJob("Job C", "Done", Date.Today.AddDays(5).AddHours(9))
            With clsGlobals.frmAll2
                .TC.SelectedTab = .JobsTab
                Dim Shown = Function() .DGJobs.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("JobTitle").Value.ToString).ToList
                Assert.Equal({"Job A", "Job B", "Job C"}, Shown())
                ' Job A's row counts its 2 assigned employees.
                Assert.Equal("2", .DGJobs.Rows(0).Cells("Assigned").Value.ToString)
                ' Function 1 leaves only Job C, the one job with no assignments.
                .cmbFunctionsJobs.SelectedIndex = 1
                Assert.Equal({"Job C"}, Shown())
                .cmbFunctionsJobs.SelectedIndex = 0
                ' Each click on the start date header sorts by the date in SQL, the other way round.
                Dim Header = Sub() .GetType.GetMethod("DGJobs_ColumnHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(clsGlobals.frmAll2, {.DGJobs, New DataGridViewCellMouseEventArgs(5, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
                Header()
                Dim Once = Shown()
                Header()
                ' A second click must give the same rows in reverse order.
                Assert.Equal(Once.AsEnumerable.Reverse, Shown())

                ' Delete one: the job's assignments go with it.
                .DGJobs.ClearSelection() : .DGJobs.Rows(0).Selected = True
                .btnDeleteJobs.PerformClick()
                Assert.Equal("0", Scalar("Select count(*) from WS_Assignments where Job_ID=" & A))
                Assert.Equal({"Job B", "Job C"}, Shown())

                ' The date filter takes text in the display format. With day 5 entered, only Job C
                ' is expected in the grid.
                .cmbDateJobs.Text = Date.Today.AddDays(5).ToString(clsGlobals.Pref.Display_mmddyy)
                Assert.Equal({"Job C"}, Shown())
                ' Deleting all displayed removes Job C only, so the message counts 1 job and Job B
                ' is left.
                .btnDeleteJobsAllDisplayed.PerformClick()
                Assert.Contains(Db.Boxes.Shown, Function(x) x.Contains("1 Jobs Deleted."))
                Assert.Equal(B.ToString, Scalar("Select Job_ID from WS_Jobs"))

                ' Delete All removes every job and assignment, whatever the grid shows.
                .btnDeleteJobsAll.PerformClick()
                Assert.Equal("0", Scalar("Select count(*) from WS_Jobs"))
                Assert.Equal("0", Scalar("Select count(*) from WS_Assignments"))
            End With
        End Using
    End Sub

    <Fact>
    Public Sub AssignmentsTabFiltersMarksPaidAndDeletesDisplayedOrAll()
        Using Db As New ProgramDb
            Seed(Db)
            ' There are three assignments: Job A with Ann (2 h) and Bob (0 h), and Job B with Ann
            ' (2 h), where Job B is canceled.
            AddJob("Job A", "ToDo", Date.Today.AddDays(1).AddHours(9), 1, 2)
            AddJob("Job B", "Canceled", Date.Today.AddDays(3).AddHours(9), 1)
            With clsGlobals.frmAll2
                .TC.SelectedTab = .AsssTab
                Dim Shown = Function() .DGAsss.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("JobTitle").Value.ToString & "/" & r.Cells("Employee").Value.ToString).ToList
                Assert.Equal(3, Shown().Count)
                ' Filtering by employee leaves Bob's single assignment. Show All clears that
                ' filter again.
                .cmbRefAsss.Text = "Brown, Bob"
                Assert.Equal({"Job A/Brown, Bob"}, Shown())
                .btnShowAllAsss.PerformClick()

                ' Hours worked is 0 only for Bob's assignment.
                .cmbFunctionsAsss.SelectedIndex = 1
                Assert.Equal({"Job A/Brown, Bob"}, Shown())
                ' Mark Paid skips canceled jobs; Not Paid clears every displayed row.
                .cmbFunctionsAsss.SelectedIndex = 8
                ' Of the three assignments, the one on the canceled job stays unpaid, so 2 of them
                ' are marked paid.
                Assert.Equal("2", Scalar("Select count(*) from WS_Assignments where Paid='Y'"))
                Assert.Equal("N", Scalar("Select A.Paid from WS_Assignments A, WS_Jobs J where A.Job_ID=J.Job_ID and J.Status='Canceled'"))
                .cmbFunctionsAsss.SelectedIndex = 9
                Assert.Equal("0", Scalar("Select count(*) from WS_Assignments where Paid='Y'"))

                .cmbFunctionsAsss.SelectedIndex = 0
                ' With the filter on Ann, deleting all displayed removes her 2 assignments. Bob's
                ' row, Employee_ID 2, is the one left.
                .cmbRefAsss.Text = "Ames, Ann"
                .btnDeleteAsssAllDisplayed.PerformClick()
                Assert.Contains(Db.Boxes.Shown, Function(b) b.Contains("2 Assignments Deleted."))
                Assert.Equal("2", Scalar("Select Employee_ID from WS_Assignments"))

                .btnDeleteAsssAll.PerformClick()
                Assert.Equal("0", Scalar("Select count(*) from WS_Assignments"))
                ' Deleting all assignments leaves both jobs in place.
                Assert.Equal("2", Scalar("Select count(*) from WS_Jobs"))
            End With
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheJobDialogGivesTheOtherWindowsBack()
        Using Db As New ProgramDb
            Seed(Db)
            Dim ID = AddJob("Job A", "ToDo", Date.Today.AddDays(1).AddHours(9))
            ' The timer only ticks while a message loop runs, so it presses Close from inside the
            ' call to Show. When Show returns, the All List form must be enabled again.
            Using Tm As New System.Windows.Forms.Timer With {.Interval = 300}
                AddHandler Tm.Tick, Sub()
                                        Tm.Stop()
                                        clsGlobals.frmJob.cmdClose.PerformClick()
                                    End Sub
                Tm.Start()
                Call New clsJob().Show(ID)
            End Using
            Assert.True(clsGlobals.frmAll2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SetAssignmentsAutoCreateCountsATwoDayJobAsTheJobDialogDoes()
        Using Db As New ProgramDb, F As New formSetAssignments
            Seed(Db)
            Dim J As New clsJob With {.Site_ID = 1, .JobTitle = "Camp", .Status = "ToDo", .JobStartDate = Date.Today.AddDays(1).AddHours(9)}
            ' The job runs 49 hours, from 09:00 to 10:00 two days later. That is 2 days and 1
            ' hour, so it counts 2*8 + 1 = 17 hours.
            J.JobEndDate = J.JobStartDate.AddHours(49)
            J.AddtoDB(False, True)
            ' A job ending earlier in the day than it starts: 2 days 8 hours count 2*8 + 8.
            Dim N As New clsJob With {.Site_ID = 1, .JobTitle = "Night", .Status = "ToDo", .JobStartDate = Date.Today.AddDays(5).AddHours(22)}
            N.JobEndDate = N.JobStartDate.AddHours(56)
            N.AddtoDB(False, True)
            Reload()
            ' One assignment is asked for, and both jobs must get an assignment with the hours
            ' shown below.
            F.nudNumAssign.Value = 1
            ProgramDb.Raise(F, "btnCreateAssign_Click")
            Assert.Equal("17", Scalar("Select HoursWorked from WS_Assignments where Job_ID=" & J.ItemID))
            Assert.Equal("24", Scalar("Select HoursWorked from WS_Assignments where Job_ID=" & N.ItemID))
        End Using
    End Sub

    <Fact>
    Public Sub SetAssignmentsFromTheToolsMenuIsDisposedWhenItCloses()
        Using Db As New ProgramDb, Tm As New System.Windows.Forms.Timer With {.Interval = 300}
            Dim Dialog As formSetAssignments = Nothing
            AddHandler Tm.Tick, Sub()
                                    ' The timer polls the open forms until the dialog opened by
                                    ' the menu item appears, then presses its OK button.
                                    Dialog = Application.OpenForms.OfType(Of formSetAssignments).FirstOrDefault
                                    If Dialog Is Nothing Then Exit Sub
                                    Tm.Stop()
                                    Dialog.btnOK.PerformClick()
                                End Sub
            Tm.Start()
            ProgramDb.Raise(clsGlobals.frmMain, "tsmiSetAssignments_Click")
            ' Once the menu handler has returned, the dialog must already be disposed.
            Assert.True(Dialog.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ChangingTheDateFormatReloadsTheListsInTheNewFormat()
        Using Db As New ProgramDb
            Seed(Db)
            Dim Day = Date.Today.AddDays(3)
            AddJob("Job A", "ToDo", Day.AddHours(9), 1)
            AddJob("Job B", "ToDo", Day.AddDays(1).AddHours(9), 1)
            ' The filter date is entered in the MM/dd/yy format that the Finally block puts back.
            clsGlobals.frmAll2.cmbDateJobs.Text = Day.ToString("MM/dd/yy")
            ' With index 1 on the day of Job A, the grid is expected to show Job A and not Job B,
            ' which falls on the next day.
            clsGlobals.frmAll2.ddlJobsOnOrAfter.SelectedIndex = 1
            ' As once the preferences file exists.
            Dim HadFile = clsGlobals.Pref.bPreferencesFileExists
            clsGlobals.Pref.bPreferencesFileExists = True
            Try
                Using F As New formPreferencesProg
                    F.Show()
                    F.cmbDateFormat.Text = "yyyy/MM/dd"
                    F.btnOK.PerformClick()
                End Using
                Assert.DoesNotContain(Db.Boxes.Shown, Function(b) b.Contains("Exception") Or b.Contains("Problem"))
                With clsGlobals.frmAll2
                    ' Both tabs' date combos must be rewritten in the new format, and their
                    ' filters must still select the same day.
                    Assert.Equal(Day.ToString("yyyy/MM/dd"), .cmbDateJobs.Text)
                    Assert.Equal(Day.ToString("yyyy/MM/dd"), .cmbDateAsss.Text)
                    Assert.Equal({"Job A"}, .DGJobs.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("JobTitle").Value.ToString))
                    Assert.Equal(1, .DGAsss.Rows.Count)
                End With
            Finally
                ' The format and the file flag are global, so they are put back for the tests that
                ' run after this one.
                clsGlobals.Pref.Display_mmddyy = "MM/dd/yy" : clsGlobals.Dbo.Display_mmddyy = "MM/dd/yy" : clsGlobals.Pref.bPreferencesFileExists = HadFile
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WithAssignmentMailsOnAndNoGmailSetSavesAndDeletesStillComplete()
        Using Db As New ProgramDb
            Seed(Db)
            ' Ann needs an email address so that her assignment would be mailed.
            clsGlobals.Dbo.GenNonQuerySql("Update WS_Employees set Email='ann@example.com' where DID=1")
            Reload()
            ' Both mail preferences are on, but no Gmail address or password is set.
            clsGlobals.DBPrefs.bSendAssignmentEmails = True : clsGlobals.DBPrefs.bSendDeletedAssignmentEmails = True
            Try
                Dim F = JobForm(0)
                F.cmbCustomerSite.Text = "Acme Field1"
                F.lbEmpAssigned.Items.Add("Ames, Ann")
                ' The save must still write the assignment and only show the missing-Gmail
                ' message.
                F.cmdSave.PerformClick()
                F.Close()
                Assert.Equal("1", Scalar("Select count(*) from WS_Assignments"))
                Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Gmail Address or Password not Entered"))
                AddJob("Later", "ToDo", Date.Today.AddDays(9).AddHours(9))
                With clsGlobals.frmAll2
                    .TC.SelectedTab = .JobsTab
                    ' Undisplayed jobs go too, as the prompt says.
                    .cmbDateJobs.Text = Date.Today.AddDays(9).ToString(clsGlobals.Pref.Display_mmddyy)
                    Assert.Equal(1, .DGJobs.Rows.Count)
                    ' Delete All is expected to ask about sending emails and still remove both
                    ' jobs and all assignments.
                    .btnDeleteJobsAll.PerformClick()
                End With
                Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Send Emails Confirm."))
                Assert.Equal("0", Scalar("Select count(*) from WS_Jobs"))
                Assert.Equal("0", Scalar("Select count(*) from WS_Assignments"))
            Finally
                clsGlobals.DBPrefs.bSendAssignmentEmails = False : clsGlobals.DBPrefs.bSendDeletedAssignmentEmails = False
            End Try
        End Using
    End Sub
End Class
