' Keeps the list of assignments that link employees to jobs, builds the query that loads them with
' job, site, customer and employee details, and imports assignments from an outside source. Import
' has SetCols reset the counters and name the 18 import columns. For each record, GetNewItem makes
' a fresh job and assignment, and SetFieldValue fills them column by column, finding or adding the
' job, customer, site and employee as it goes. The fields G, GNew, ANew, CustomerName and
' CustomerID carry state from one column of a record to the next, so the columns must be handled
' in ascending order. FndAddJob and AddItem then store the job and the assignment, counting
' duplicates and additions for the closing messages.
Imports WSCode
Imports WSCode.clsDbo
Imports WorkSched.clsGlobals

Public Class clsAsss
    Inherits clsItems


    ''' <summary>
    ''' Scratch reference for scanning the list in AddItem, and the loop variable in
    ''' UpdateJobAssignments, so after that call it holds the last assignment handled.
    ''' </summary>
    Dim A As clsAss

    ''' <summary>
    ''' Job and assignment being built for the current import record; once the JobTitle column is
    ''' read, SetFieldValue replaces GNew with the listed or newly added job.
    ''' </summary>
    Public GNew As clsJob
    Public ANew As clsAss


    ' Importing:
    Dim NCustomersAlreadyExist As Integer                  ' number of duplicate Customers
    Dim NCustomersAdded As Integer                         ' number of Customers added
    Dim CustomerAddMess As String = ""
    Dim MessCustomersAdded As String = ""

    Dim NSitesAlreadyExist As Integer                 ' number of duplicate Sites
    Dim NSitesAdded As Integer                        ' number of Sites added
    Dim SiteAddMess As String = ""
    Dim MessSitesAdded As String = ""

    Dim NJobsAlreadyExist As Integer                ' Number of duplicate Jobs
    Dim NJobsAdded As Integer                       ' number of Jobs added
    Dim JobAddMess As String = ""
    Dim MessJobsAdded As String = ""

    ''' <summary>
    ''' Customer of the current record, set by column 2 and read by column 3, both to build the site
    ''' search text and to own a new site.
    ''' </summary>
    Dim CustomerName As String = ""
    Dim CustomerID As Integer


    ''' <summary>
    ''' ListName also appears in the continue prompt that SetFieldValue shows on a bad value.
    ''' </summary>
    Public Sub New()
        ListName = "Assignments"
    End Sub

    ''' <summary>
    ''' Gives the assignment with this ID the default employee fee from the database preferences;
    ''' when the ID is not listed, ANew is left as it was and, if set, still receives the fee.
    ''' </summary>
    Public Overrides Sub SetNewRecordDefaults(ID As Integer)

        If (oItems.Contains(ID)) Then ANew = CType(oItems.Item(ID), clsAss)
        If (ANew IsNot Nothing) Then
            ANew.FlatRateFee = DBPrefs.DefEmpFee
        End If

    End Sub

    ''' <summary>
    ''' Removes the assignment only when it is found and its IsOkToRemoveFromDB check passes, and
    ''' then returns what Remove returns.
    ''' </summary>
    Public Overrides Function ChkRemove(ID As Integer) As Boolean
        Dim bReptFnd As Boolean
        Dim NItemsToRemove As Integer

        bReptFnd = GetItem(ID, oItem)
        If (bReptFnd = True) Then
            If (oItem.IsOkToRemoveFromDB(False) = True) Then  ' check if job is used in other
                ' tables and if so put up confirmation msg. remove from DB and pCalendar jobs too.
                Return Remove(ID)
            End If
        End If
    End Function

    ''' <summary>
    ''' Deletes every assignment row of the current company in one statement, then reloads jobs and
    ''' then this list, so the collections match the table again; when NoWrite reports True, nothing
    ''' is deleted and the result is False.
    ''' </summary>
    Public Overrides Function DeleteAllItems() As Boolean

        If (NoWrite() = True) Then
            DeleteAllItems = False
            Exit Function
        End If

        Dbo.GenNonQuerySql("Delete from " + clsGlobals.pre + "_Assignments" + " Where Cmp_ID=" + clsGlobals.Cmp_ID.ToString())
        XJobs.GetItemsFromDB()                                   ' update Jobs collections and tables
        GetItemsFromDB()
        oItem.SetReloadFlags("D")
        DeleteAllItems = True
    End Function


    ''' <summary>
    ''' Besides naming the columns, resets the customer, site and job counters and messages. ReDim
    ''' with NImpCols 17 gives 18 slots, 0 to 17, and the index of each name is the j that Import
    ''' passes to SetFieldValue.
    ''' </summary>
    Public Overrides Sub SetCols()

        NCustomersAlreadyExist = 0 : NCustomersAdded = 0 : CustomerAddMess = "" : MessCustomersAdded = ""
        NSitesAlreadyExist = 0 : NSitesAdded = 0 : SiteAddMess = "" : MessSitesAdded = ""
        NJobsAlreadyExist = 0 : NJobsAdded = 0 : JobAddMess = "" : MessJobsAdded = ""
        NImpCols = 17
        ReDim ImpColNames(NImpCols)
        ReDim ImpColLoc(NImpCols)

        ImpColNames(0) = "Assign_ID"
        ImpColNames(1) = "JobTitle"
        ImpColNames(2) = "CustomerName"
        ImpColNames(3) = "SiteName"
        ImpColNames(4) = "JobStartDate"
        ImpColNames(5) = "JobStartTime"
        ImpColNames(6) = "JobEndDate"
        ImpColNames(7) = "JobEndTime"
        ImpColNames(8) = "Employee"
        ImpColNames(9) = "Status"
        ImpColNames(10) = "Notified"
        ImpColNames(11) = "Confirmed"
        ImpColNames(12) = "Reminded"
        ImpColNames(13) = "Paid"
        ImpColNames(14) = "HoursWorked"
        ImpColNames(15) = "FlatRateFee"
        ImpColNames(16) = "EmpHrlyRate"
        ImpColNames(17) = "DID"

    End Sub


    ''' <summary>
    ''' Builds the select that loads assignments with their job, employee, site and customer through
    ''' left joins, so a missing employee, site or customer still leaves the row. As the aliases
    ''' show, format codes 1 and 3 split each job date into date and time text, and numbers are
    ''' formatted to 2 decimals. An Employee_ID of 0 displays as 'None'. Rows need an Assign_ID
    ''' above 0 and a job of Cmp_ID2, and they are sorted by start date and then start time.
    ''' </summary>
    Public Overrides Function DBSql(Db As clsDbo) As String
        Dim Sql, SqlCols, SqlFrom, SqlWhere, SqlOrder, Table As String

        Sql = "Select "
        SqlCols = "Assign_ID, A.DID,A.Job_ID,J.DID as Job_DID,J.JobTitle,S1.CustomerName,T1.SiteName," _
                    + Db.SqlFormatDate("J.JobStartDate", 1) + " as Job_StartDate," + Db.SqlFormatDate("J.JobStartDate", 3) + "  as Job_StartTime," _
                    + Db.SqlFormatDate("J.JobEndDate", 1) + " as Job_EndDate," + Db.SqlFormatDate("J.JobEndDate", 3) + " as Job_EndTime," _
                    + Db.Sqliif("A.Employee_ID=0", "'None'", "(E.Lastname  + ', ' + E.Firstname)") + " as Employee,Status,A.Notified,A.Confirmed,A.ReminderSent as Reminded,A.Paid," _
                    + Db.SqlFormatDbl("HoursWorked", 2) + " as HoursWorked," + Db.SqlFormatDbl("EmpHrlyRate", 2) + " as EmpHrlyRate," _
                    + Db.SqlFormatDbl("J.FlatRateFee", 2) + " as FlatRateFee"
        SqlFrom = " from "

        ' Each join closes its own parenthesis, so the four joins chain left to right from the
        ' assignments table.
        Table = "((((" + pre + "_Assignments" + " A" _
              + " left join " + pre + "_Jobs" + " J on J.Job_ID=A.Job_ID)" _
              + " left join " + pre + "_Employees" + " E on A.Employee_ID=E.Employee_ID)" _
              + " left join " + pre + "_Sites" + " T1 on J.Site_ID=T1.Site_ID)" _
              + " left join " + pre + "_Customers" + " S1 on T1.Customer_ID=S1.Customer_ID) "
        SqlWhere = "Where (Assign_ID>0) And J.Cmp_ID = " + clsGlobals.Cmp_ID2.ToString()
        SqlOrder = " Order by " + Db.SqlFormatDate("J.JobStartDate", 1) + "," + Db.SqlFormatDate("J.JobStartDate", 3)

        DBSql = Sql + SqlCols + SqlFrom + Table + SqlWhere + SqlOrder
    End Function

    ''' <summary>
    ''' Starts a new import record: a fresh job in GNew, and a new assignment held in both ANew and
    ''' INew.
    ''' </summary>
    Public Overrides Function GetNewItem() As clsItem
        GNew = New clsJob

        ANew = CType(GetItemOfType(), clsAss)
        INew = ANew
        GetNewItem = ANew
    End Function

    Public Overrides Function GetItemOfType() As clsItem
        GetItemOfType = New clsAss
    End Function

    ''' <summary>
    ''' Returns False only when the source cannot be opened or an exception escapes. A record that
    ''' SetFieldValue stops ends the loop, yet the messages are still shown and True is returned.
    ''' </summary>
    Public Overrides Function Import(ByRef bOpenDb2 As Boolean, ByVal ImpDS As DSrc) As Boolean

        Dim Jobnum, NewJobID As Integer

        Try
            ImpDataSrc = ImpDS
            If (OpenSetupImpDSCols(bOpenDb2) = False) Then
                Return False
            End If
            Cursor.Current = Cursors.WaitCursor

            ' Without a JobTitle column no record can be tied to a job, so no record is read.
            If (ImpColLoc(1) > -1) Then ' JobTitle

                While GetNextRecord(IRec)

                    ' Columns 1 to 17 are set in ascending order and those absent from the source
                    ' (location -1) are skipped, since later columns depend on the job and
                    ' customer that earlier ones left.
                    GetNewItem()
                    For j = 1 To NImpCols

                        If (ImpColLoc(j) > -1) Then
                            tmp = GetFieldValue(j)
                            ' False means the user chose to stop after a bad value, which ends the
                            ' whole import, not just this record.
                            If (SetFieldValue(j, tmp, IDinDb2) = False) Then
                                Exit While
                            End If
                        End If
                    Next

                    ' Only a job with a site goes through FndAddJob. It returns True when a job
                    ' with the same text is already listed; Jobnum then holds that job's ID, the
                    ' record's employee is added to that job's assignments if missing, and the job
                    ' is saved.
                    If (GNew.Site_ID > 0) Then
                        If (FndAddJob(GNew, Jobnum, NJobsAlreadyExist, JobAddMess, NJobsAdded, MessJobsAdded, False) = True) Then
                            XJobs.GetItem(Jobnum, G)  ' get the added existing Job
                            If (XEmployees.oItems.Contains(ANew.Employee_ID)) Then
                                E = CType(XEmployees.oItems.Item(ANew.Employee_ID), clsEmployee)
                                If Not (G.Assignments.Contains(ANew.Employee_ID)) Then G.Assignments.Add(ANew.Employee_ID, E)
                            End If
                            GNew.SavetoDB()                                      ' save to the JobList and PaidJobList
                        End If
                        ANew.Job_ID = GNew.ItemID
                    End If
                    ' An assignment needs both a job and an employee. Otherwise the record counts
                    ' as not added, its first three columns go into the message for the first 15
                    ' such records, and 'plus more...' is added once at the 16th.
                    If (ANew.Job_ID > 0 And ANew.Employee_ID > 0) Then
                        AddItem(ANew, NAlreadyExist, MessItemsAlreadyExist, NAdded, MessItemsAdded)
                        clsGlobals.blnAsssChanged = True
                    Else
                        NNotAdded += 1
                        If (NNotAdded <= 15) Then
                            MessItemsNotAdded += GetFirst3Columns()
                        ElseIf (NNotAdded = 16) Then
                            MessItemsNotAdded += "plus more..." & vbCrLf
                        End If
                    End If
                End While
                ShowImportMessages()
            Else
                MessageBox.Show("Could not locate '" & ImpColNames(1) & "' column.", "ID Column not found in Input.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The second source is closed only when this call opened it, and the catch does the
            ' same; Finally closes a text reader on every path.
            If (bOpenDb2 = True) Then
                Dbo2.CloseDB()
            End If
        Catch ex As Exception ' This method will trap any errors that might occur
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If bOpenDb2 AndAlso Dbo2 IsNot Nothing Then Dbo2.CloseDB()
            Return False
        Finally
            If ImpDataSrc = DSrc.Text AndAlso SR IsNot Nothing Then SR.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Applies one source value to the record being built, choosing the field by column index j. A
    ''' conversion failure asks whether to continue: No returns False, while Yes returns True and
    ''' leaves that field unchanged, so one bad value need not end the import.
    ''' </summary>
    Public Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean

        Dim SiteNameWCustName As String = ""
        Dim TmpDt As Date

        Try
            Select Case j
                Case Is = 1
                    ' A G with ItemID 0 after the search is taken as no job with this title.
                    XJobs.FindItemWithJobTitle(tmp, G) ' find the Job in the List
                    If (G.ItemID = 0) Then
                        G = New clsJob
                        G.ItemID = 0
                        G.JobTitle = tmp
                        ' A job that is not found by its title is added at once, so later columns
                        ' write onto a job that is already in the list. It takes its DID as the
                        ' assignments do.
                        XJobs.bCreateNextDIDs = bCreateNextDIDs
                        XJobs.AddItem(G, NJobsAlreadyExist, JobAddMess, NJobsAdded, MessJobsAdded)
                    End If
                    ' From here GNew is the listed job object itself, so the site, date and status
                    ' columns change that job directly.
                    ANew.Job_ID = G.ItemID
                    ANew.G = G
                    GNew = G
                Case Is = 2 ' CustomerName
                    ' As with jobs, a customer with ItemID 0 after the search is taken as not
                    ' found and is added.
                    XCustomers.FindItemWithText(tmp, C) ' find the Customer in the List
                    If (C.ItemID = 0) Then
                        C = New clsCustomer
                        C.ItemID = 0
                        C.Name = tmp
                        ' A customer made here has no DID in the source: it takes the next customer DID.
                        XCustomers.bCreateNextDIDs = True
                        XCustomers.AddItem(C, NCustomersAlreadyExist, CustomerAddMess, NCustomersAdded, MessCustomersAdded)
                    End If
                    CustomerName = tmp
                    CustomerID = C.ItemID

                Case Is = 3
                    ' Sites are looked up by customer name, a space and the site name, so one site
                    ' name under two customers stays distinct; this needs column 2 to be read
                    ' first. For example, customer 'A1' with site 'North' is searched as 'A1
                    ' North'.
                    SiteNameWCustName = CustomerName + " " + tmp
                    XSites.FindItemWithText(SiteNameWCustName, S)
                    If (S.ItemID = 0) Then
                        S = New clsSite
                        S.ItemID = 0
                        S.CustomerName = CustomerName
                        S.CustomerID = CustomerID
                        S.SiteName = tmp
                        ' A site made here has no DID in the source: it takes the next site DID.
                        XSites.bCreateNextDIDs = True
                        XSites.AddItem(S, NSitesAlreadyExist, SiteAddMess, NSitesAdded, MessSitesAdded)
                    End If
                    ' A Site_ID above 0 is what lets Import pass the job to FndAddJob.
                    GNew.Site_ID = S.ItemID
                Case Is = 4
                    Try
                        ' The date is parsed first in the preferred display format with the
                        ' invariant culture. If that fails, VB conversion in the current culture
                        ' is tried, and a failure there reaches the continue prompt.
                        GNew.JobStartDate = Date.ParseExact(tmp, Pref.Display_mmddyy, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Catch
                        GNew.JobStartDate = CType(tmp, Date)
                    End Try

                ' Only the hours and minutes of this value are added to the date that column 4
                ' set, so it must come after column 4. For example, a start at midnight plus
                ' '14:30' becomes 14:30 that day. A value that is not a date is ignored.
                Case Is = 5
                    If (IsDate(tmp) = True) Then
                        TmpDt = CType(tmp, Date)
                        GNew.JobStartDate = GNew.JobStartDate.AddHours(TmpDt.Hour)
                        GNew.JobStartDate = GNew.JobStartDate.AddMinutes(TmpDt.Minute)
                    End If
                Case Is = 6
                    Try
                        GNew.JobEndDate = Date.ParseExact(tmp, Pref.Display_mmddyy, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Catch
                        GNew.JobEndDate = CType(tmp, Date)
                    End Try

                Case Is = 7
                    If (IsDate(tmp) = True) Then
                        TmpDt = CType(tmp, Date)
                        GNew.JobEndDate = GNew.JobEndDate.AddHours(TmpDt.Hour)
                        GNew.JobEndDate = GNew.JobEndDate.AddMinutes(TmpDt.Minute)
                    End If
                Case Is = 8
                    ' Blank or 'none' in any case leaves Employee_ID as the new assignment had it,
                    ' and Import then rejects the record for having no employee; otherwise the
                    ' assignment takes the ItemID of the employee FindAddEmployee returns.
                    If (tmp.Length > 0 And tmp.ToLower <> "none") Then
                        E = FindAddEmployee(tmp, ISplitType)
                        ANew.Employee_ID = E.ItemID

                    End If
                Case Is = 9
                    GNew.Status = tmp
                Case Is = 10
                    ' Only 'Y' in any case counts as True; anything else, blank included, gives
                    ' False.
                    ANew.NotfRef = CType(IIf(tmp.ToUpper = "Y", True, False), Boolean)
                Case Is = 11
                    ANew.ConfRef = CType(IIf(tmp.ToUpper = "Y", True, False), Boolean)
                Case Is = 12
                    ANew.RemdRef = CType(IIf(tmp.ToUpper = "Y", True, False), Boolean)
                Case Is = 13
                    ANew.PaidRef = CType(IIf(tmp.ToUpper = "Y", True, False), Boolean)

                Case Is = 14
                    ' An empty number becomes 0.0, while text that is not numeric throws and
                    ' reaches the continue prompt.
                    If (tmp.Length > 0) Then ANew.HoursWorked = CType(tmp, Double) Else ANew.HoursWorked = 0.0
                Case Is = 15
                    If (tmp.Length > 0) Then ANew.FlatRateFee = CType(tmp, Double) Else ANew.FlatRateFee = 0.0
                Case Is = 16
                    If (tmp.Length > 0) Then ANew.EmpHrlyRate = CType(tmp, Double) Else ANew.EmpHrlyRate = 0.0
                Case Is = 17
                    ' The DID from the source is used as given; a value that is not an integer
                    ' throws and reaches the prompt.
                    ANew.DID = CType(tmp, Integer)
            End Select
        Catch ex As Exception
            If (MessageBox.Show("Import Problem: " + ex.Message + vbCrLf + vbCrLf + "Do you want to continue the Importing " & ListName & "?", "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                Return False
            End If
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Looks the job up by its TextA. When it is absent and the job limit allows, the job is
    ''' written to the database, added to the job list and counted in NAdded. When it is present,
    ''' Job_ID gets the listed job's ID and the job counts as a duplicate. Both messages list up to
    ''' 15 texts and then 'plus more...' once. The result is True only for a job that was already
    ''' listed.
    ''' </summary>
    Public Function FndAddJob(ByRef GNew As clsJob, ByRef Job_ID As Integer, ByRef NAlreadyExist As Integer, ByRef Mess As String, ByRef NAdded As Integer, ByRef MessAdded As String, bNotify As Boolean) As Boolean

        Dim bRetFnd As Boolean = XJobs.FindItemWithText(GNew.TextA, G)

        If (bRetFnd = False) Then
            ' In the limited version a job is still added while the list holds no more than LimMax
            ' jobs; past that, a notice is shown and nothing is added.
            If (bLimitedVersion = False Or XJobs.oItems.Count <= XJobs.LimMax) Then
                GNew.AddtoDB(bNotify, bCreateNextDIDs)
                XJobs.oAdd(GNew)
                NAdded += 1
                If (NAdded <= 15) Then
                    MessAdded += GNew.Text + vbCrLf
                ElseIf (NAdded = 16) Then
                    MessAdded += "plus more..." & vbCrLf
                End If
            ElseIf (bLimitedVersion = True) Then
                MessageBox.Show("Maximum Jobs allowed in the Limited version: " & XJobs.LimMax.ToString, "Limited Version Maximum Jobs Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return bRetFnd
            End If
        Else
            Job_ID = clsGlobals.G.ItemID
            NAlreadyExist += 1
            If (NAlreadyExist <= 15) Then
                Mess += GNew.Text + vbCrLf
            ElseIf (NAlreadyExist = 16) Then
                Mess += "plus more..." & vbCrLf
            End If
        End If
        Return bRetFnd
    End Function

    ''' <summary>
    ''' An assignment is a duplicate when any listed assignment has the same job and the same
    ''' employee, found by a linear scan of XAsss. A new one is written to the database with this
    ''' list's bCreateNextDIDs setting and added to XAsss; duplicates are counted and described by
    ''' ShortTextA. Both messages stop at 15 entries plus one 'plus more...' line.
    ''' </summary>
    Public Overrides Sub AddItem(ByRef IAdd As clsItem, ByRef NAlreadyExist As Integer, ByRef Mess As String, ByRef NAdded As Integer, ByRef MessAdded As String)
        Dim bRetFnd As Boolean = False
        Dim bAssFnd As Boolean = False

        Dim ANew = CType(IAdd, clsAss)
        bAssFnd = False
        For Each current As DictionaryEntry In XAsss.oItems
            A = CType(current.Value, clsAss)
            If (A.Job_ID = ANew.Job_ID And A.Employee_ID = ANew.Employee_ID) Then
                bAssFnd = True
                Exit For
            End If
        Next

        If (bAssFnd = False) Then
            ANew.AddtoDB(False, bCreateNextDIDs)
            XAsss.oAdd(ANew)
            NAdded += 1
            If (NAdded <= 15) Then
                MessAdded += ANew.Text + vbCrLf
            ElseIf (NAdded = 16) Then
                MessAdded += "plus more..." & vbCrLf
            End If
        Else
            NAlreadyExist += 1
            If (NAlreadyExist <= 15) Then
                Mess += ANew.ShortTextA + vbCrLf
            ElseIf (NAlreadyExist = 16) Then
                Mess += "plus more..." & vbCrLf
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads each assignment in the job's Assignments collection from the database by its ID. A
    ''' listed assignment is refreshed in place; an unlisted one is created for this job, given its
    ''' 1-based position in the collection, loaded and added to XAsss.
    ''' </summary>
    Public Sub UpdateJobAssignments(ByVal G As clsJob) ' called by clsitems.AddtoDB / Save

        Dim ItemID, ItemPos As Integer

        ItemPos = 0
        For Each A In G.Assignments
            ItemPos += 1
            ItemID = A.ID
            If (XAsss.oItems.Contains(ItemID)) Then
                A.GetFromDB(ItemID) ' replace with data from DB
            Else
                A = New clsAss
                A.Job_ID = G.ItemID
                A.Pos = ItemPos  ' need for base class Item; not for Contact
                A.GetFromDB(ItemID)
                XAsss.oAdd(A)
            End If
        Next
    End Sub

End Class
