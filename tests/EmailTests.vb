Imports WorkSched

''' <summary>
''' Every send path of the program, through its own handlers, against the local SMTP server: each test reads
''' back from the Maildir the recipient, subject and the attachment or body built from its own rows.
''' </summary>
Public Class EmailTests

    ' Ann has an address and a password, Bob and Cal neither; site Field1 has a contact address, Field2 none. Job 1 (tomorrow) has
    ' both of them, job 2 (in 40 days) Ann only. The lists load as OpenDatabase loads them; schedules go to the
    ' test's own folder.
    Private Shared Function Seeded() As ProgramDb
        ' The returned object carries the folder (Dir) and the message-box log (Boxes) that the
        ' tests check.
        Dim Db As ProgramDb = ProgramDb.Opened()
        ' Ann's is the only row with both an address and a password; Bob's address is an empty
        ' string and Cal's is not set, and both must count as missing.
        ProgramDb.Exec("Insert into WS_Employees (DID,Firstname,Lastname,Email,InternetPassword,ActiveFlag,Cmp_ID) values (1,'Ann','Ames','ann@example.com','pw1','Y',1)")
        ProgramDb.Exec("Insert into WS_Employees (DID,Firstname,Lastname,Email,ActiveFlag,Cmp_ID) values (2,'Bob','Brown','','Y',1)")
        ProgramDb.Exec("Insert into WS_Employees (DID,Firstname,Lastname,ActiveFlag,Cmp_ID) values (3,'Cal','Cole','Y',1)")
        ' The customer contact's address is used only by the group mail test.
        ProgramDb.Exec("Insert into WS_Customers (DID,CustomerName,CustContactFirstName,CustContactLastName,Email,Cmp_ID) values (1,'Acme','Cy','Cole','cy@example.com',1)")
        ProgramDb.Exec("Insert into WS_Sites (DID,Customer_ID,SiteName,SiteContactFirstname,SiteContactLastname,SiteContactEmail,Cmp_ID) values (1,1,'Field1','Sue','Sims','sue@example.com',1)")
        ProgramDb.Exec("Insert into WS_Sites (DID,Customer_ID,SiteName,SiteContactEmail,Cmp_ID) values (2,1,'Field2','',1)")
        ' The ? placeholders take the trailing arguments in order; the dates are relative to
        ' Today, so job 1 is always tomorrow and job 2 forty days ahead.
        ProgramDb.Exec("Insert into WS_Jobs (DID,JobTitle,Site_ID,JobStartDate,JobEndDate,Status,Cmp_ID) values (1,'Match1',1,?,?,'Scheduled',1)", Today.AddDays(1).AddHours(9), Today.AddDays(1).AddHours(11))
        ProgramDb.Exec("Insert into WS_Jobs (DID,JobTitle,Site_ID,JobStartDate,JobEndDate,Status,Cmp_ID) values (2,'Match2',1,?,?,'Scheduled',1)", Today.AddDays(40).AddHours(9), Today.AddDays(40).AddHours(11))
        ' DID 1 is Ann on job 1, DID 2 is Bob on job 1, and DID 3 is Ann on job 2; none has had a
        ' reminder sent.
        ProgramDb.Exec("Insert into WS_Assignments (DID,Job_ID,Employee_ID,Pos,ReminderSent,Cmp_ID) values (1,1,1,1,'N',1)")
        ProgramDb.Exec("Insert into WS_Assignments (DID,Job_ID,Employee_ID,Pos,ReminderSent,Cmp_ID) values (2,1,2,2,'N',1)")
        ProgramDb.Exec("Insert into WS_Assignments (DID,Job_ID,Employee_ID,Pos,ReminderSent,Cmp_ID) values (3,2,1,1,'N',1)")
        ' The program's lists are loaded after the rows are in, so the handlers see the seeded
        ' data.
        clsGlobals.XEmployees.GetItemsFromDB() : clsGlobals.XCustomers.GetItemsFromDB() : clsGlobals.XSites.GetItemsFromDB()
        clsGlobals.XJobs.GetItemsFromDB() : clsGlobals.XAsss.GetItemsFromDB() : clsGlobals.XJobs.GetItemsFromDB()
        ' frmAll2 is filled and shown so that the All List test can use its grids.
        clsGlobals.frmAll2.InitAllTables()
        clsGlobals.frmAll2.Show()
        ' Both export folders point at Db.Dir, where the tests find the schedule files to compare
        ' with the attachments.
        clsGlobals.Pref.RefExDir = Db.Dir : clsGlobals.Pref.SiteExDir = Db.Dir
        Return Db
    End Function

    ' The schedule mail options dialog answered with the default folder, all items, no confirmations.
    Private Shared Function MailOptions(ByVal Dialog As String) As Timer
        ' The returned timer answers the dialog for as long as it lives; the caller disposes it.
        Return Mail.OnDialog(Dialog, Sub(F)
                                       For Each C In F.Controls.OfType(Of CheckBox)
                                           ' An assignment of a comparison: only
                                           ' chkDefaultDirectory ends up ticked, and every other
                                           ' check box is cleared.
                                           C.Checked = C.Name = "chkDefaultDirectory"
                                       Next
                                       F.Controls.OfType(Of Button).First(Function(b) b.Name = "btnOK").PerformClick()
                                   End Sub)
    End Function

    ' Runs a Files ▸ Email schedule handler of the main window with its options dialog answered; the calendar
    ' form it may open is closed afterwards.
    Private Shared Sub MailSchedules(ByVal Dialog As String, ByVal Handler As String)
        ' Using limits the dialog answering to this one run of the handler.
        Using Tm = MailOptions(Dialog)
            ProgramDb.Raise(clsGlobals.frmMain, Handler)
        End Using
        ' In a single-line If, both statements after Then run only when fCal is set; clearing the
        ' reference leaves no disposed form behind for a later test.
        If clsGlobals.Cal.fCal IsNot Nothing Then clsGlobals.Cal.fCal.Dispose() : clsGlobals.Cal.fCal = Nothing
    End Sub

    <Fact>
    Public Sub EmployeeExcelSchedulesAreAttachedAndOnesWithoutAddressSkipped()
        ' Both resources are disposed when the block ends, in reverse order.
        Using Db As ProgramDb = Seeded(), M As New Mail
            MailSchedules("formEmpSchedMailOptions", "mnuEmailRefs_Click")
            Dim Got = M.Received()
            ' Of the three employees only Ann has an address, so one mail goes out; Bob's missing
            ' address is reported, and the summary counts 1 of 3.
            Assert.Single(Got)
            Assert.Equal("ann@example.com", Got(0).Header("To"))
            Assert.Equal(clsGlobals.DBPrefs.TypeofWork & " Schedule for: Ann_Ames", Got(0).Header("Subject"))
            ' The attachment must match, byte for byte, the schedule file written to Db.Dir.
            Assert.Equal(File.ReadAllBytes(Path.Combine(Db.Dir, "Ann_Ames_Sched.xls")), Got(0).Attachments()("Ann_Ames_Sched.xls"))
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Missing Email Address: Brown, Bob"))
            Assert.Contains(Db.Boxes.Shown, Function(b) b.Contains("1 of 3 Employee Schedules were mailed"))
        End Using
    End Sub

    <Fact>
    Public Sub EmployeeTextScheduleIsEmbedded()
        Using Db As ProgramDb = Seeded(), M As New Mail
            MailSchedules("formEmpSchedMailOptions", "tsmiEmailRefsText_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Equal("ann@example.com", Got(0).Header("To"))
            ' The embedded text schedule starts with an HTML heading that names the employee as
            ' "First Last", and it lists her job.
            Assert.StartsWith("<h1>" & clsGlobals.DBPrefs.TypeofWork & " Schedule for Ann Ames</h1>", Got(0).Body())
            Assert.Contains("Match1", Got(0).Body())
            Assert.Empty(Got(0).Attachments())
        End Using
    End Sub

    <Fact>
    Public Sub EmployeeCalendarsAreAttachedWhenNotEmbedded()
        Using Db As ProgramDb = Seeded(), M As New Mail
            ' Attachment mode applies only to this call; the setting is restored right after the
            ' handler, before the checks.
            clsGlobals.Pref.bEmailCalEmbed = False
            MailSchedules("formEmpSchedMailOptions", "tsmiEmailRefsCal_Click")
            clsGlobals.Pref.bEmailCalEmbed = True
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Equal("ann@example.com", Got(0).Header("To"))
            Assert.Equal(clsGlobals.DBPrefs.TypeofWork & " Assignment Schedule Calendar for: Ann Ames", Got(0).Header("Subject"))
            Dim Cals = Got(0).Attachments()
            ' Ann's two jobs are 39 days apart, which always crosses a month boundary, so two
            ' calendars are attached.
            Assert.Equal(2, Cals.Count)
            ' The calendar whose name holds tomorrow's month must list job 1.
            Assert.Contains("JID:1,", Text.Encoding.UTF8.GetString(Cals.First(Function(c) c.Key.Contains(Today.AddDays(1).ToString("MMMM"))).Value))
        End Using
    End Sub

    <Fact>
    Public Sub SiteExcelSchedulesGoToTheSiteContacts()
        Using Db As ProgramDb = Seeded(), M As New Mail
            ' Field1 has a contact address and Field2 has none: one mail goes out, and the summary
            ' counts 1 of 2.
            MailSchedules("formSiteSchedMailOptions", "MenuItem1_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Equal("sue@example.com", Got(0).Header("To"))
            Assert.Equal(clsGlobals.DBPrefs.TypeofWork & " Site Schedule for: Acme Field1", Got(0).Header("Subject"))
            ' The file name joins the customer name and the site name.
            Assert.Equal(File.ReadAllBytes(Path.Combine(Db.Dir, "Acme Field1_Sched.xls")), Got(0).Attachments()("Acme Field1_Sched.xls"))
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Missing Email Address: Acme Field2"))
            Assert.Contains(Db.Boxes.Shown, Function(b) b.Contains("1 of 2 Site Schedules were mailed"))
        End Using
    End Sub

    <Fact>
    Public Sub SiteTextScheduleIsEmbedded()
        Using Db As ProgramDb = Seeded(), M As New Mail
            MailSchedules("formSiteSchedMailOptions", "tsmiEmailSiteText_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Equal("sue@example.com", Got(0).Header("To"))
            Assert.StartsWith("<h1>" & clsGlobals.DBPrefs.TypeofWork & " Site Schedule for: Acme Field1</h1>", Got(0).Body())
            ' The site schedule names the employee as "Last, First".
            Assert.Contains("Ames, Ann", Got(0).Body())
        End Using
    End Sub

    <Fact>
    Public Sub SiteCalendarIsEmbedded()
        Using Db As ProgramDb = Seeded(), M As New Mail
            ' Under the site mail options, this handler embeds the calendar as HTML in the body.
            MailSchedules("formSiteSchedMailOptions", "tsmiEmailTeamsCal_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Equal("sue@example.com", Got(0).Header("To"))
            Assert.StartsWith("<html><head><style>", Got(0).Body())
            Assert.Contains("<h1>" & clsGlobals.DBPrefs.TypeofWork & " Assignment Schedule for: Acme Field1</h1>", Got(0).Body())
            Assert.Contains("Ames, Ann", Got(0).Body())
        End Using
    End Sub

    ' The list picker answered with nothing ticked: all its rows.
    Private Shared Function PickAll() As Timer
        ' With nothing ticked, the picker yields all its rows.
        Return Mail.OnDialog("frmPick", Sub(F) CType(F.AcceptButton, Button).PerformClick())
    End Function

    <Fact>
    Public Sub InternetPasswordsGoToTheEmployeesWithAddressAndPassword()
        ' The picker timer is disposed with the block, after the handler has run.
        Using Db As ProgramDb = Seeded(), M As New Mail, Pick = PickAll()
            ProgramDb.Raise(clsGlobals.frmMain, "tsmiEmailRefsInternetPasswords_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Equal("ann@example.com", Got(0).Header("To"))
            Assert.Equal(clsGlobals.DBPrefs.TypeofWork & " Schedule Internet Access for: Ames, Ann", Got(0).Header("Subject"))
            ' The body carries the company code, the username in "Last, First" form and the
            ' password, separated by <br />.
            Assert.Contains("Company Code: " & clsGlobals.Company_Code & "<br />Username: Ames, Ann<br />Password: pw1", Got(0).Body())
            ' Only Ann has both an address and a password, hence 1 of 3.
            Assert.Contains(Db.Boxes.Shown, Function(b) b.Contains("1 of 3 Employee Internet Passwords were mailed"))
        End Using
    End Sub

    <Fact>
    Public Sub CurrentDatabaseCopyIsAttached()
        Using Db As ProgramDb = Seeded(), M As New Mail
            ' DBDir tells the handler where to write UploadDB.mdb, so the copy can be read back
            ' from Db.Dir.
            clsGlobals.Pref.DBDir = Db.Dir
            ProgramDb.Raise(clsGlobals.frmMain, "tsmiCurrentDatabase_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            ' The recipient is fixed in the program, not taken from the seeded rows.
            Assert.Equal("support@brightmoor.example", Got(0).Header("To"))
            Assert.Equal("Work Scheduler Database for " & clsGlobals.DBPrefs.TypeofWork & " Company_Code: " & clsGlobals.Company_Code, Got(0).Header("Subject"))
            Assert.Equal(File.ReadAllBytes(Path.Combine(Db.Dir, "UploadDB.mdb")), Got(0).Attachments()("UploadDB.mdb"))
            ' The copy has the same length as the open database file.
            Assert.Equal(File.ReadAllBytes(clsGlobals.Dbo.DbName).Length, Got(0).Attachments()("UploadDB.mdb").Length)
        End Using
    End Sub

    <Fact>
    Public Sub GroupEmailGoesToTheSelectedEmployeesSiteAndCustomerContacts()
        ' The form is shown so that its handlers run on live controls.
        Using Db As ProgramDb = Seeded(), M As New Mail, Pick = PickAll(), F As New formEmail
            F.Show()
            F.txtEmailSubject.Text = "Season start" : F.txtAddMessage.Text = "See you on Monday."
            ' Each selector opens the picker, which Pick answers with all rows; together they
            ' yield Ann's address, the site contact's and the customer contact's, which the To
            ' header lists in that order.
            ProgramDb.Raise(F, "btnSelectRefs_Click") : ProgramDb.Raise(F, "btnSelectCoaches_Click") : ProgramDb.Raise(F, "btnSelectADs_Click")
            ' The preview shows one box, "subject: message", which is checked below.
            ProgramDb.Raise(F, "btnPreview_Click")
            ProgramDb.Raise(F, "btnSend_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Equal("ann@example.com, sue@example.com, cy@example.com", Got(0).Header("To"))
            Assert.Equal("Season start", Got(0).Header("Subject"))
            ' Trim removes the line breaks around the body text.
            Assert.Equal("See you on Monday.", Got(0).Body().Trim)
            Assert.Contains("Season start: See you on Monday.", Db.Boxes.Shown)
            ' The list of employees without an address must name Bob.
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Employees with no Email Address") AndAlso b.Contains("Bob Brown"))
        End Using
    End Sub

    ' The job and assignment mail dialog sends as it opens: one mail, the job offered.
    Private Shared Function SendJobMail() As Timer
        ' The dialog appears while the handler runs; Find searches nested controls too.
        Return Mail.OnDialog("formEmpJobEmail", Sub(F) CType(F.Controls.Find("btnSend", True)(0), Button).PerformClick())
    End Function

    <Fact>
    Public Sub JobDialogMailsTheAssignedEmployeesWithAnAddress()
        Using Db As ProgramDb = Seeded(), M As New Mail, Send = SendJobMail(), F = JobForm(1)
            ProgramDb.Raise(F, "btnEMR_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Equal("ann@example.com", Got(0).Header("To"))
            ' The subject includes job 1's list text.
            Assert.Equal(clsGlobals.DBPrefs.TypeofWork & " Job: " & clsGlobals.XJobs.oItems(1).Text, Got(0).Header("Subject"))
            Assert.Contains("Attention: Ames, Ann<br />", Got(0).Body())
            Assert.Contains("has been Assigned to you.", Got(0).Body())
            ' Bob is also on job 1 but has no address.
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Missing Email Address: Brown, Bob"))
            ' After sending, the dialog's all-notified box is ticked.
            Assert.True(F.chkNAll.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub AssignmentDialogMailsItsEmployee()
        ' Assignment 3 is Ann on job 2, Match2.
        Using Db As ProgramDb = Seeded(), M As New Mail, Send = SendJobMail(), F = AssForm(3)
            ProgramDb.Raise(F, "btnEMR_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Equal("ann@example.com", Got(0).Header("To"))
            Assert.Contains("Match2", Got(0).Header("Subject"))
            Assert.True(F.chkNRef1.Checked)
        End Using
    End Sub

    ' With the Database Preferences asking for them, saving a new job mails its employees, deleting it tells them.
    <Fact>
    Public Sub JobSavedOrDeletedInItsDialogMailsItsEmployees()
        Using Db As ProgramDb = Seeded(), M As New Mail
            ' With both preferences on, saving mails new assignments and deleting mails
            ' cancellations.
            clsGlobals.DBPrefs.bSendAssignmentEmails = True : clsGlobals.DBPrefs.bSendDeletedAssignmentEmails = True
            Using F = JobForm(0)
                ' A new job: the site and title are typed, Ann is put on the assigned list, then
                ' the job is saved.
                F.cmbCustomerSite.Text = "Acme Field1"
                F.txtJobTitle.Text = "Match3"
                F.lbEmpAssigned.Items.Add("Ames, Ann")
                F.cmdSave.PerformClick()
                ' The new job's ID is looked up by its title, so the form shows that job before
                ' the delete.
                F.ShowItem = CInt(ProgramDb.Scalar("Select Job_ID from WS_Jobs where JobTitle='Match3'"))
                F.cmdDelete.PerformClick()
            End Using
            Dim Got = M.Received(2)
            ' Two mails to Ann: first the new assignment, then the cancellation.
            Assert.Equal({"ann@example.com", "ann@example.com"}, Got.Select(Function(g) g.Header("To")))
            Dim Work As String = clsGlobals.DBPrefs.TypeofWork & " Work: "
            Assert.StartsWith(Work & "New Assignment: Match3", Got(0).Header("Subject"))
            Assert.StartsWith(Work & "Job Canceled: Match3", Got(1).Header("Subject"))
            ' The delete removed the job row.
            Assert.Equal(0, CInt(ProgramDb.Scalar("Select count(*) from WS_Jobs where JobTitle='Match3'")))
        End Using
    End Sub

    <Fact>
    Public Sub AssignmentDeletedOrAddedInItsDialogMailsItsEmployee()
        Using Db As ProgramDb = Seeded(), M As New Mail
            clsGlobals.DBPrefs.bSendAssignmentEmails = True : clsGlobals.DBPrefs.bSendDeletedAssignmentEmails = True
            Using F = AssForm(3)
                ' Deleting assignment 3 mails Ann that she is unassigned.
                F.cmdDelete.PerformClick()
                ' ShowItem 0 puts the form into adding a new assignment, which is then filled with
                ' job 2 and Ann.
                F.ShowItem = 0
                F.cmbJobTitle.Text = clsGlobals.XJobs.oItems(2).Text
                F.cmbEmp.Text = "Ames, Ann"
                F.cmdSave.PerformClick()
            End Using
            Dim Got = M.Received(2)
            Assert.Equal({"ann@example.com", "ann@example.com"}, Got.Select(Function(g) g.Header("To")))
            Dim Work As String = clsGlobals.DBPrefs.TypeofWork & " Work: "
            Assert.StartsWith(Work & "Unassigned from Job: Match2", Got(0).Header("Subject"))
            Assert.StartsWith(Work & "New Assignment: Match2", Got(1).Header("Subject"))
            ' The new assignment is stored as notified.
            Assert.Equal("Y", ProgramDb.Scalar("Select Notified from WS_Assignments where Job_ID=2 and Employee_ID=1"))
        End Using
    End Sub

    <Fact>
    Public Sub CalendarFormMailsTheMonthShownThenAllMonths()
        Using Db As ProgramDb = Seeded(), M As New Mail
            clsGlobals.Cal.Showform()
            With clsGlobals.Cal.fCal
                ' Both lists get SelectedIndex 0 before Ann's name is typed, and the assignments
                ' view is chosen.
                .cmbRefAsss.SelectedIndex = 0 : .cmbSiteAsss.SelectedIndex = 0 : .rbAssignments.Checked = True
                .cmbRefAsss.Text = "Ames, Ann"
                ' The toolbar button mails the month shown, and the menu item mails all months.
                ProgramDb.Raise(clsGlobals.Cal.fCal, "tsbEmail_Click")
                ProgramDb.Raise(clsGlobals.Cal.fCal, "tsmiEmail_Click")
                .Dispose()
            End With
            clsGlobals.Cal.fCal = Nothing
            Dim Got = M.Received(2)
            Assert.Equal({"ann@example.com", "ann@example.com"}, Got.Select(Function(g) g.Header("To")))
            Assert.Equal(clsGlobals.DBPrefs.TypeofWork & " Assignment Schedule Calendar for: Ann Ames", Got(0).Header("Subject"))
            ' Splitting on "<h2>" gives one piece more than there are headings: the first body
            ' holds one month, the second two, one for each month with Ann's jobs.
            Assert.Equal({1, 2}, Got.Select(Function(g) g.Body().Split({"<h2>"}, StringSplitOptions.None).Length - 1))
            ' The all-months mail lists both of Ann's jobs.
            Assert.Contains("JID:1,", Got(1).Body())
            Assert.Contains("JID:2,", Got(1).Body())
        End Using
    End Sub

    ' The All List deletes: assignment 3 (Ann on Match2) from the Assignments tab, then job 1 from the Jobs tab.
    <Fact>
    Public Sub AllListDeletesMailTheEmployeesOfTheDeletedAssignmentAndJob()
        Using Db As ProgramDb = Seeded(), M As New Mail
            clsGlobals.DBPrefs.bSendDeletedAssignmentEmails = True
            With clsGlobals.frmAll2
                ' The tab is selected before its grid is used, and ClearSelection leaves the
                ' chosen row as the only one selected.
                .TC.SelectedTab = .AsssTab
                .DGAsss.ClearSelection()
                .DGAsss.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 3).Selected = True
                .btnDeleteAsss.PerformClick()
                .TC.SelectedTab = .JobsTab
                .DGJobs.ClearSelection()
                .DGJobs.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = 1).Selected = True
                ' Job 1 has Ann and Bob, but only Ann has an address, so one cancellation mail
                ' goes out.
                .btnDeleteJobs.PerformClick()
            End With
            Dim Got = M.Received(2)
            Assert.Equal(2, Got.Count)
            Dim Work As String = clsGlobals.DBPrefs.TypeofWork & " Work: "
            Assert.Equal("ann@example.com", Got(0).Header("To"))
            Assert.StartsWith(Work & "Unassigned from Job: Match2", Got(0).Header("Subject"))
            Assert.Equal("ann@example.com", Got(1).Header("To"))
            Assert.StartsWith(Work & "Job Canceled: Match1", Got(1).Header("Subject"))
        End Using
    End Sub

    Private Shared Function ReminderSent() As String
        ' Joins the flags of assignments 1, 2 and 3 in DID order, for example "YNN".
        Return String.Concat({1, 2, 3}.Select(Function(d) ProgramDb.Scalar("Select ReminderSent from WS_Assignments where DID=" & d).ToString))
    End Function

    ' Assignments 1 (Ann) and 2 (Bob, no address) start tomorrow, inside the two-day window; 3 in 40 days.
    <Fact>
    Public Sub ReminderCheckMailsOnlyAssignmentsInTheWindowAndMarksThoseSent()
        Using Db As ProgramDb = Seeded(), M As New Mail
            ProgramDb.Raise(clsGlobals.frmMain, "CheckAndSendReminderEmailsToolStripMenuItem_Click")
            Dim Got = M.Received()
            Assert.Single(Got)
            Assert.Equal("ann@example.com", Got(0).Header("To"))
            Assert.StartsWith(clsGlobals.DBPrefs.TypeofWork & " Work: Assignment Reminder: ", Got(0).Header("Subject"))
            Assert.Contains("Match1", Got(0).Header("Subject"))
            Assert.Contains("Match1", Got(0).Body())
            ' Only assignment 1 is marked as sent; Bob's stays N because nothing went out to him,
            ' and job 2 lies outside the window.
            Assert.Equal("YNN", ReminderSent())
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Employee Email Address Missing: Employee: Brown, Bob"))
            Assert.Contains(Db.Boxes.Shown, Function(b) b.Contains("1 of 2 Assignment Reminder Emails were sent"))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutGmailSettingsNothingIsSent()
        Using Db As ProgramDb = Seeded(), M As New Mail
            ' An empty Gmail address stops all sending: no mail goes out, and every flag stays N.
            clsGlobals.Pref.AssignersGmailAddr = ""
            ProgramDb.Raise(clsGlobals.frmMain, "CheckAndSendReminderEmailsToolStripMenuItem_Click")
            Assert.Empty(M.Received(0))
            Assert.Equal("NNN", ReminderSent())
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Gmail Address or Password not Entered in Program Preferences.: Assigners Gmail Address or Gmail Password is not currently set"))
        End Using
    End Sub

    ' Opening a database whose preferences ask for reminders, with the Gmail settings set, arms the timer; its
    ' first tick (10 s) mails the reminders, then it waits an hour.
    <Fact>
    Public Sub ReminderTimerArmedOnOpenSendsAfterTenSeconds()
        Using Db As ProgramDb = Seeded(), M As New Mail
            Try
                ' The preference is written, then the database is closed and reopened through
                ' OpenDatabase, so the timer is armed by the open path.
                clsGlobals.Dbo.WriteDb("SendReminderEmail", "True")
                clsGlobals.Dbo.CloseDB()
                Assert.True(clsGlobals.OpenDatabase(False))
                Assert.True(clsGlobals.frmMain.TmrReminderEmail.Enabled)
                Dim Start As Date = Now
                ' The timer ticks on the message loop, so DoEvents must pump it; Sleep keeps the
                ' wait from spinning, for at most 30 s.
                Do While Now < Start.AddSeconds(30) AndAlso M.Received(0).Count = 0
                    Application.DoEvents() : Threading.Thread.Sleep(50)
                Loop
                ' Start is taken after the timer was armed, so the first tick may come a little
                ' under 10 s later; the lower bound of 9 leaves that margin.
                Assert.InRange((Now - Start).TotalSeconds, 9, 30)
                Assert.Equal("ann@example.com", M.Received().Single.Header("To"))
                Assert.Equal("YNN", ReminderSent())
                ' After the first tick the interval is one hour, 3,600,000 ms.
                Assert.Equal(3600000, clsGlobals.frmMain.TmrReminderEmail.Interval)
            Finally
                ' Finally stops the timer and restores its 10 s first interval, whether or not the
                ' checks passed.
                clsGlobals.frmMain.TmrReminderEmail.Enabled = False
                clsGlobals.frmMain.TmrReminderEmail.Interval = 10000
            End Try
        End Using
    End Sub
End Class
