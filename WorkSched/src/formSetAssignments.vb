''' <summary>
''' A Windows form that makes bulk changes to assignment records: it moves selected assignments to
''' the employee chosen in cmbRef, sets Y/N status columns, marks everything up to a date as paid,
''' auto-creates assignments for every job, and exports paid/not paid totals. Selections come back
''' from clsGlobals.EtSelectAsss (using et) as a DataTable of rows carrying Assign_ID, and changes
''' are written as SQL through clsGlobals.dbo. After writing, most actions reload the cached
''' XJobs/XAsss collections, set blnJobsChanged and blnAsssChanged, and refresh frmAll2's tables.
''' The public fields tblAssignments, NAssignments, Sql and Mess are shared scratch that each action
''' overwrites.
''' </summary>
Public Class formSetAssignments
    Public tblAssignments As DataTable
    Public et As ET.clsETEleTab = Nothing
    Public NAssignments As Integer = 0
    Public Sql As String
    Public Mess As String = ""

    Private Sub formSetAssignments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dtpPaidOnorBefore.CustomFormat = clsGlobals.Pref.Display_mmddyy
        clsGlobals.XEmployees.LoadComboWithItems(cmbRef, False)
        ' Drops the first entry the loader put in the combo, and the Set button is enabled only if
        ' any entries remain after that.
        cmbRef.Items.RemoveAt(0)
        If cmbRef.Items.Count > 0 Then
            cmbRef.SelectedIndex = 0
            btnSetAssignments.Enabled = True
        Else
            btnSetAssignments.Enabled = False
        End If
    End Sub

    Private Sub btnSetAssignments_Click(ByVal sender As System.Object, ByVal ev As System.EventArgs) Handles btnSetAssignments.Click
        Dim CurAssignDates As New ArrayList
        Dim i As Integer
        Dim CurDate As Date
        Dim strRef As String = cmbRef.Text
        lblResults.Text = ""

        Dim E As clsEmployee = Nothing
        ' E is filled with the employee whose text matches the combo. Its itemID decides whether
        ' conflicts are checked, and its id is written into Employee_ID.
        clsGlobals.XEmployees.FindItemWithText(strRef, E)

        tblAssignments = clsGlobals.EtSelectAsss(et, "", "Select Assignments to change to: " & strRef)
        ' Nothing here means the selection was abandoned, so the handler returns without reloading
        ' anything or showing a message.
        If tblAssignments Is Nothing Then Exit Sub
        NAssignments = tblAssignments.Rows.Count
        If NAssignments > 0 Then
            If MessageBox.Show("Set the Selected " & NAssignments.ToString & " Assignments to '" & strRef & "'?", _
                "Set Assignments to " & strRef & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                'Get current assignment dates of the employees assignments
                If E.itemID > 0 Then    'Not when employee is 'unassigned'... 
                    GetCurrentAssDates(E, CurAssignDates)
                Else
                    CurAssignDates.Clear()  'everyone can be assigned to Unassigned
                End If

                For Each R As DataRow In tblAssignments.Rows
                    CurDate = R("JobStartDate")
                    ' A row is written only when the target is item 0 or the employee has no
                    ' assignment starting at exactly the same date and time. For example, if the
                    ' employee already starts a job at 9:00 on a day, every selected row starting
                    ' then is skipped.
                    If E.itemID = 0 Or Not CurAssignDates.Contains(CurDate) Then
                        Sql = "Update WS_Assignments Set Employee_ID=" & E.id.ToString & " where Assign_ID=" & R("Assign_ID").ToString
                        clsGlobals.dbo.GenNonQuerySql(Sql)
                        i = i + 1
                        If E.itemID > 0 Then
                            ' Recording the date just assigned stops a later row in the same batch
                            ' with the same start from double-booking the employee. For example,
                            ' if two selected rows both start at 9:00, the first is written and
                            ' the second is counted as a conflict.
                            CurAssignDates.Add(CurDate)
                        End If
                    End If
                Next
                ' Reloads the cached jobs and assignments from the database after the updates,
                ' loading jobs both before and after assignments.
                Call clsGlobals.XJobs.GetItemsFromDB()
                Call clsGlobals.XAsss.GetItemsFromDB()
                Call clsGlobals.XJobs.GetItemsFromDB()
            Else
                NAssignments = 0
            End If
        End If
        ' These refresh steps run even when the user declined or nothing was written.
        clsGlobals.blnJobsChanged = True 'Reload
        clsGlobals.blnAsssChanged = True
        clsGlobals.frmAll2.InitTables()
        Mess = i.ToString & " Assignments changed to " & strRef & ". " & vbCrLf
        ' i counts rows actually written, so any shortfall is reported as conflicts. For example,
        ' with 5 selected and 3 written the message adds "(2 had assignment conflicts.)". When the
        ' user declined, NAssignments is 0 and no note is added.
        If i < NAssignments Then
            Mess &= "(" & (NAssignments - i).ToString & " had assignment conflicts.)"
        End If
        lblResults.Text = Mess
        MessageBox.Show(Mess, i.ToString & " Assignments Changed", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Replaces the list contents with the JobStartDate of every assignment held by E, joined to
    ''' its job. The list is cleared first, so an employee with no assignments yields an empty list.
    ''' It reads through the shared clsGlobals.Dr and also overwrites the shared Sql field.
    ''' </summary>
    Public Sub GetCurrentAssDates(ByVal E As clsEmployee, ByVal CurAssignments As ArrayList)
        Sql = "Select JobStartDate from WS_Assignments left join WS_Jobs on WS_Assignments.Job_ID=WS_Jobs.Job_ID where Employee_ID=" & E.ID.ToString
        clsGlobals.Dr = clsGlobals.dbo.GenGetReader(Sql)
        CurAssignments.Clear()
        Do While clsGlobals.Dr.Read
            CurAssignments.Add(clsGlobals.Dr.Item(0))
        Loop
    End Sub

    ''' <summary>
    ''' Each status button maps to SetAssignments with a column name, the Y or N value to store, and
    ''' the label used in prompts and results.
    ''' </summary>
    Private Sub btnRefJobsNotfOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefJobsNotfOn.Click
        SetAssignments("Notified", "Y", "Notified")
    End Sub

    Private Sub btnRefJobsNotfOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefJobsNotfOff.Click
        SetAssignments("Notified", "N", "Not Notified")
    End Sub

    Private Sub btnRefJobsConfOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefJobsConfOn.Click
        SetAssignments("Confirmed", "Y", "Confirmed")
    End Sub

    Private Sub btnRefJobsConfOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefJobsConfOff.Click
        SetAssignments("Confirmed", "N", "Not Confirmed")
    End Sub

    Private Sub btnRefJobsPaidOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefJobsPaidOn.Click
        SetAssignments("Paid", "Y", "Paid")
    End Sub

    Private Sub btnRefJobsPaidOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefJobsPaidOff.Click
        SetAssignments("Paid", "N", "Not Paid")
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help file at the "Set Assignments" keyword-index entry.
        HP.HelpNamespace = clsGlobals.HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Set Assignments")
    End Sub

    ''' <summary>
    ''' fld is placed into the SQL as a column name and strValue as a quoted literal, and one UPDATE
    ''' is issued per selected Assign_ID. Unlike reassignment, there is no conflict check.
    ''' </summary>
    Public Sub SetAssignments(ByVal fld As String, ByVal strValue As String, ByVal strStatus As String)
        lblResults.Text = ""
        tblAssignments = clsGlobals.EtSelectAsss(et, "", "Select Assignments to Set as " & strStatus)
        If Not tblAssignments Is Nothing Then
            NAssignments = tblAssignments.Rows.Count
            If NAssignments > 0 Then
                If MessageBox.Show("Set the Selected " & NAssignments.ToString & " Assignments as '" & strStatus & "'?", _
                        "Set as " & strStatus & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    For Each R As DataRow In tblAssignments.Rows
                        Sql = "Update WS_Assignments Set " & fld & "='" & strValue & "' where Assign_ID=" & R("Assign_ID").ToString
                        clsGlobals.dbo.GenNonQuerySql(Sql)
                    Next
                    Call clsGlobals.XJobs.GetItemsFromDB()
                    Call clsGlobals.XAsss.GetItemsFromDB()
                    Call clsGlobals.XJobs.GetItemsFromDB()
                Else
                    ' Declining leaves nothing changed, and the result message then reports 0
                    ' assignments set.
                    NAssignments = 0
                End If
            End If
            clsGlobals.blnJobsChanged = True 'Reload
            clsGlobals.blnAsssChanged = True
            clsGlobals.frmAll2.InitTables()
            ' The reported count is the number selected, since every confirmed row is updated.
            Mess = NAssignments.ToString & " Assignments Set as " & strStatus & "."
            lblResults.Text = Mess
            MessageBox.Show(Mess, NAssignments.ToString & " Assignments Set", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    End Sub

    ''' <summary>
    ''' Works on every assignment of the current Cmp_ID whose job starts on or before the chosen
    ''' day, without a selection dialog.
    ''' </summary>
    Private Sub btnRefJobsPaidOnorBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefJobsPaidOnorBefore.Click
        Dim PaidOnorBefore As Date
        lblResults.Text = ""

        If MessageBox.Show("Set All Assignments as Paid that are On or Before " & dtpPaidOnorBefore.Text & "?", _
                "Set Assignments as Paid?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Only the date part is kept, and 23 hours 59 minutes are then added. A pick of 3/15
            ' gives a cutoff of 3/15 23:59, so a job starting at 18:00 that day is included.
            PaidOnorBefore = dtpPaidOnorBefore.Value.Date
            ' The two branches differ only in syntax. SQL Server takes the join in an UPDATE …
            ' FROM, while MySQL puts the join in the UPDATE clause itself.
            If clsGlobals.Dbo.IsDBSqlServer() Then
                Sql = "Update WS_Assignments Set Paid='Y' " & _
                    "From WS_Assignments A left join WS_Jobs J on A.Job_ID=J.Job_ID " & _
                    "Where JobStartDate<=" & clsGlobals.Dbo.SqlDateTime(PaidOnorBefore.AddHours(23).AddMinutes(59)) & " and " & _
                    "A.Cmp_ID=" & clsGlobals.Cmp_ID.ToString
            Else    'mySql
                Sql = "Update WS_Assignments A left join WS_Jobs J on A.Job_ID=J.Job_ID " & _
                    "Set Paid='Y' where JobStartDate<=" & clsGlobals.Dbo.SqlDateTime(PaidOnorBefore.AddHours(23).AddMinutes(59)) & " and " & _
                    "A.Cmp_ID = " & clsGlobals.Cmp_ID.ToString
            End If
            clsGlobals.dbo.GenNonQuerySql(Sql)
            lblResults.Text = "All Assignments Set as Paid On or Before:" & dtpPaidOnorBefore.Text
            clsGlobals.blnJobsChanged = True 'Reload
            clsGlobals.blnAsssChanged = True
            ' This path refreshes through InitItemsTables and does not reload XJobs or XAsss.
            clsGlobals.frmAll2.InitItemsTables()
        End If
    End Sub

    Private Sub btnRefGamesRemdOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefGamesRemdOn.Click
        SetAssignments("ReminderSent", "Y", "Reminded")
    End Sub

    Private Sub btnRefGamesRemdOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefGamesRemdOff.Click
        SetAssignments("ReminderSent", "N", "Not Reminded")
    End Sub

    Private Sub btnCreateAssign_Click(sender As Object, e As EventArgs) Handles btnCreateAssign.Click
        Dim alEmployees As ArrayList = New ArrayList()
        Dim alAvailEmps As ArrayList = New ArrayList()
        Dim alJobs As ArrayList = New ArrayList()
        Dim curAssignDates As New ArrayList
        Dim Emp As clsEmployee
        Dim AEmp As clsEmployee
        Dim empnum As Integer = -1
        Dim jobPos As Integer
        Dim madeAssign As Integer = 0
        Dim numAssign As Integer = System.Convert.ToInt32(Me.nudNumAssign.Value)
        Me.lblResults.Text = ""

        ' Only employees with ItemId > 0 take part, and the same filter applies to jobs below.
        For Each kvp As DictionaryEntry In clsGlobals.XEmployees.oItems
            Emp = kvp.Value
            If Emp.ItemId > 0 Then
                alEmployees.Add(Emp)
            End If
        Next
        ' Both lists are put in the order given by their own classes' comparison.
        alEmployees.Sort()
        For Each kvp As DictionaryEntry In clsGlobals.XJobs.oItems
            clsGlobals.G = kvp.Value
            If clsGlobals.G.ItemId > 0 Then
                alJobs.Add(clsGlobals.G)
            End If
        Next
        alJobs.Sort()

        ' for each position
        Dim maxPos As Integer = alEmployees.Count

        'first build list for each position with lowest class employees first
        For clsGlobals.i = 1 To maxPos
            ' Each pass picks the not-yet-taken employee with the lowest Clss. Ties go to the
            ' earliest in sorted order because the test is strict. For example, Clss values 3, 1,
            ' 2 come out as 1, 2, 3.
            AEmp = Nothing
            For Each Emp In alEmployees
                If Not alAvailEmps.Contains(Emp) Then
                    If AEmp Is Nothing Then
                        AEmp = Emp
                    End If
                    If Emp.Clss < AEmp.Clss Then
                        AEmp = Emp
                    End If
                End If
            Next
            alAvailEmps.Add(AEmp)
        Next
        ' Every job gets numAssign positions, numbered 1 to numAssign through clsGlobals.i.
        For Each clsGlobals.G In alJobs
            Dim numPosToCreate As Integer = numAssign
            For clsGlobals.i = 1 To numPosToCreate
                ' jobPos counts tries for this one position. empnum is never reset, so the
                ' rotation continues across positions and jobs. With 3 employees and numAssign 2,
                ' job 1 tries employees 0 and 1 first, and job 2 starts at employee 2 and then 0.
                jobPos = 0
                Do ' until we find an idle employee
                    jobPos += 1
                    ' Once every employee has been tried for this position, the whole run stops.
                    ' Assignments already made stay in place, and the tables are refreshed.
                    If jobPos > alAvailEmps.Count Then
                        MessageBox.Show("All Employees have Conflicts.", "Auto Create Assignments Cannot be Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Call clsGlobals.frmAll2.InitItemsTables()
                        Exit Sub
                    End If
                    empnum += 1
                    If empnum >= alAvailEmps.Count Then
                        empnum = 0
                    End If
                    ' GET NEXT EMPLOYEE FOR ASSIGNMENT
                    Emp = DirectCast(alAvailEmps.Item(empnum), clsEmployee)
                    ' Conflicts are checked against the database on every try, by exact start date
                    ' and time.
                    GetCurrentAssDates(Emp, curAssignDates)
                Loop While curAssignDates.Contains(clsGlobals.G.JobStartDate)

                madeAssign += 1
                ' MAKE AN ASSIGNMENT
                clsGlobals.A = New clsAss
                clsGlobals.A.Employee_ID = Emp.ID
                clsGlobals.A.Job_ID = clsGlobals.G.ID
                clsGlobals.A.Pos = clsGlobals.i
                clsGlobals.A.G = clsGlobals.G
                'set length as the Job dialog sets it (formJobAddEdit.SaveEmpsAssigned): under a day the total hours,
                'a day or more 8 hours a whole day plus the whole hours left over.
                Dim t As TimeSpan = clsGlobals.G.JobEndDate - clsGlobals.G.JobStartDate
                ' Worked numbers: a 1 hour 30 minute job gives 1.5 hours. A job of 2 days 4 hours
                ' 30 minutes gives 2*8+4 = 20, because leftover minutes are dropped.
                Dim hrs As Double = If(t.Days < 1, t.TotalHours, (t.Days * 8) + t.Hours)
                clsGlobals.A.HoursWorked = hrs
                clsGlobals.A.AddtoDB(True, True)
                ' The new assignment is registered in the job's collection, keyed by A.ID as it
                ' stands after AddtoDB, and in the XAsss cache.
                clsGlobals.G.Assignments.Add(clsGlobals.A.ID, clsGlobals.A)
                Call clsGlobals.XAsss.oAdd(clsGlobals.A)
            Next
        Next

        ' The tables are refreshed once after all jobs are processed.
        Call clsGlobals.frmAll2.InitItemsTables()
        Me.Mess = madeAssign.ToString & " Assignments have been made."
        Me.lblResults.Text = Me.Mess
        MessageBox.Show(Me.Mess, "Auto Create Assignments Complete.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnPaidNotPaidTotals_Click(sender As Object, e As EventArgs) Handles btnPaidNotPaidTotals.Click
        Me.lblResults.Text = ""

        ' Export uses the same et selection helper, and no rows are kept on the form.
        clsGlobals.EtExportPaidNotPaidAsss(et, "", "Export Paid/Not Paid Assignments to Excel")
    End Sub
End Class
