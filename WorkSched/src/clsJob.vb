' Holds one scheduled job in memory and maps it to the WS_Jobs table. It builds the insert,
' update, select and delete SQL strings, reads a row into its fields, links the job to assignments
' and derives display text. A reader row flows through GetData, which sets defaults, overwrites
' them with non-null columns, then calls GetEmps to attach assignment objects already held in
' gb.XAsss. GetEmpsAssignedFromAssignments then turns those assignments into a list of distinct
' employees. Writes are skipped while gb.NoWrite is set, and each successful write calls
' SetReloadFlags with a letter for add, save or delete.
Imports gb = WorkSched.clsGlobals

<Serializable()> _
Public Class clsJob
    Inherits clsItem

    'Job Master -------------------------------------------
    Public Site_ID As Integer = 0 '- jobsites key
    Public JobTitle As String = "" '- description
    Public JobStartDate As Date = Now
    Public JobEndDate As Date = Now
    Public Team_ID As Integer 'if assigned
    ''' <summary>
    ''' Keyed by each assignment's ItemID and filled by GetEmps, which adds without clearing, so a
    ''' key must not already be present: Hashtable.Add throws on a repeated key.
    ''' </summary>
    Public Assignments As New Collections.Hashtable
    ''' <summary>
    ''' Rebuilt from Assignments by GetEmpsAssignedFromAssignments, holding each employee once.
    ''' </summary>
    Public EmpsAssigned As New Collections.ArrayList
    Public Status As String = ""   '- ToDo, WIP, Comp, approved, billed etc.
    Public Comments As String = ""
    Private I As Integer
    Private NRows As Integer
    Private IPos As Integer
    Private Sql As String
    Public bAdded As Boolean
    Public FlatRateFee As Double

    Sub New()
        ItemID = 0
        DIDfld = "JobDID"
        Try
            ' Joins tomorrow's date text with the preferred time text and converts the result to a
            ' Date, so "08:00" gives tomorrow at 08:00. If the joined text does not parse, the
            ' fallback is tomorrow at 18:00.
            JobStartDate = Date.Today.AddDays(1).ToShortDateString & " " & gb.DBPrefs.strJobTime
        Catch ex As Exception
            JobStartDate = Date.Today.AddDays(1).AddHours(18)
        End Try
        ' The default end is derived from the start, so the start must be settled first.
        JobEndDate = gb.DBPrefs.GetDefJobEndDate(JobStartDate)
        Status = "ToDo"

    End Sub
    '.....................................................................
    Public Shadows Sub CopyJob(ByRef G2 As clsJob)
        ' G2 is ByRef, so a caller passing Nothing gets the newly created job back in its own
        ' variable.
        If G2 Is Nothing Then G2 = New clsJob
        G2.ItemID = ItemID
        G2.DID = DID
        G2.Site_ID = Site_ID
        G2.Team_ID = Team_ID
        G2.JobTitle = JobTitle
        G2.JobStartDate = JobStartDate
        G2.JobEndDate = JobEndDate
        ' Both collections are assigned, not copied, so the source and G2 share one ArrayList and
        ' one Hashtable, and a change made through either shows in both.
        G2.EmpsAssigned = EmpsAssigned
        G2.Assignments = Assignments
        G2.Status = Status
        G2.Comments = Comments
        G2.FlatRateFee = FlatRateFee
        G2.bInGrid = bInGrid
        G2.bAdded = bAdded

    End Sub
    '.....................................................................
    Public Overrides ReadOnly Property Text() As String
        Get
            ' Only a job with both ItemID and Site_ID at zero shows as "(new)". A job with a site
            ' but no ItemID shows its title.
            If ItemID = 0 And Site_ID = 0 Then
                Text = "(new)"
            Else
                Text = TextA
            End If
        End Get
    End Property
    '.....................................................................
    Public Overrides ReadOnly Property TextA() As String 'same as text
        Get
            ' IIf evaluates both branches, so DID.ToString runs even when IDs are hidden. With
            ' title "Roof", DID 42 and bShowIDs set, the result is "Roof (JID:42)".
            TextA = JobTitle & IIf(gb.DBPrefs.bShowIDs, " (JID:" & DID.ToString & ")", "")
        End Get
    End Property
    ' Empty for a job without a title, whatever TextA's " (JID:n)" adds: an import does not add it.
    Public Overrides ReadOnly Property TextARaw() As String
        Get
            Return JobTitle.Trim
        End Get
    End Property

    '.....................................................................
    ReadOnly Property ShortText() As String
        Get
            If ItemID = 0 And Site_ID = 0 Then
                ShortText = "(new)"
            Else
                ' Gives the same result as Text.
                ShortText = JobTitle & IIf(gb.DBPrefs.bShowIDs, " (JID:" & DID.ToString & ")", "")
            End If
        End Get
    End Property
    '.....................................................................
    ReadOnly Property CustomerSite() As String
        Get
            ' Looks up the site by Site_ID in the loaded site collection. A Site_ID of 0, or a
            ' site that is not loaded, yields an empty string instead of an error.
            If gb.XSites.oItems.Contains(Site_ID) Then
                CustomerSite = CType(gb.XSites.oItems.Item(Site_ID), clsSite).Text
            Else
                CustomerSite = ""
            End If
        End Get
    End Property
    '.....................................................................
    ReadOnly Property SiteName() As String
        Get
            If gb.XSites.oItems.Contains(Site_ID) Then
                SiteName = CType(gb.XSites.oItems.Item(Site_ID), clsSite).SiteName
            Else
                SiteName = ""
            End If
        End Get
    End Property
    '.....................................................................
    ReadOnly Property CustomerSiteAddress() As String
        Get
            If gb.XSites.oItems.Contains(Site_ID) Then
                CustomerSiteAddress = CType(gb.XSites.oItems.Item(Site_ID), clsSite).SiteAddress
            Else
                CustomerSiteAddress = ""
            End If
        End Get
    End Property

    '.....................................................................
    Public Overrides Function AddtoDB(ByVal bNotify As Boolean, ByVal bNextDID As Boolean) As Boolean 'add new record to db
        ' Returns False without touching the database while writing is switched off.
        If gb.NoWrite Then Return False
        Try
            ' DID is fixed before the insert so that the insert and the later ID lookup use the
            ' same value.
            If bNextDID Then DID = NextDID()
            Dim Sql As String = AddtoDBSql()
            gb.Dbo.GenNonQuerySql(Sql)
            ' The insert does not return the new key, so Job_ID is read back by matching title,
            ' DID and company (see GetItemIDFromDBSql).
            ItemID = GetItemIDFromDB()
            gb.XJobs.SetLastAutoNumber()
            SetReloadFlags("A")

        Catch ex As Exception
            MessageBox.Show("Error updating Item: " & Text & vbCrLf & ex.Message)
            Return False
        End Try
        Return True

    End Function
    '.....................................................................
    Public Overrides Function AddtoDBSql() As String
        'create an insert sql statement
        AddtoDBSql = "Insert into WS_Jobs (Cmp_ID,DID,Site_ID,Team_ID,JobTitle,JobStartDate,JobEndDate,Status,FlatRateFee,Comments) " & _
        "values (" & _
        gb.Cmp_ID.ToString & "," & _
        DID.ToString & "," & _
        Site_ID & "," & _
        Team_ID & ",'" & _
        Replace(JobTitle, "'", "''") & "'," & _
        gb.Dbo.SqlDateTime(JobStartDate) & "," & _
        gb.Dbo.SqlDateTime(JobEndDate) & ",'" & _
        Replace(Status, "'", "''") & "'," & _
        FlatRateFee.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & _
        Replace(Comments, "'", "''") & "' )"
    End Function
    '.....................................................................
    Public Overrides Function SavetoDBSql() As String 'update DB from data in memory 
        'create an update sql statement
        SavetoDBSql = "Update WS_Jobs Set " & _
        "Site_ID=" & Site_ID & "," & _
        "Team_ID=" & Team_ID & "," & _
        "JobStartDate=" & gb.Dbo.SqlDateTime(JobStartDate) & "," & _
        "JobEndDate=" & gb.Dbo.SqlDateTime(JobEndDate) & "," & _
        "JobTitle='" & Replace(JobTitle, "'", "''") & "'," & _
        "Status='" & Replace(Status, "'", "''") & "'," & _
        "FlatRateFee=" & FlatRateFee.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
        "Comments='" & Replace(Comments, "'", "''") & "'" & _
        " where Job_ID=" & ItemID

    End Function
    '.....................................................................
    Public Overrides Function SavetoDB() As Boolean 'update DB from data in memory 
        ' Exit Function leaves the Boolean result at its default, so a skipped or failed save
        ' returns False.
        If gb.NoWrite Then Exit Function
        Dim Sql As String = SavetoDBSql()  'return sql for update
        Try
            gb.Dbo.GenNonQuerySql(Sql)
            SetReloadFlags("S")
        Catch ex As Exception
            MessageBox.Show("Error updating Item: " & Text & vbCrLf & ex.Message)
            Exit Function
        End Try
        Return True
    End Function

    '.....................................................................
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim Ans As Boolean = True
        Try
            If bAsk Then
                ' Only a Yes answer allows deletion. An exception while asking is treated as a
                ' refusal.
                Ans = MessageBox.Show("Delete Job: " & Text & "?", "Delete Job?", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
            Else
                Ans = True
            End If
            Return Ans
        Catch ex As Exception
            Return False
        End Try
    End Function

    '.....................................................................
    Public Overrides Function RemoveFromDB() As Boolean 'delete from db, memory done elsewhere
        If gb.NoWrite Then Exit Function
        Try
            ' The job row and its assignment rows are removed by two separate statements. If the
            ' second fails, the first has already run, and the method shows the error and returns
            ' False.
            Dim Sql As String = "Delete from WS_Jobs where Job_ID=" & ItemID
            gb.Dbo.GenNonQuerySql(Sql)
            Sql = "Delete from WS_Assignments where Job_ID=" & ItemID
            gb.Dbo.GenNonQuerySql(Sql)

            SetReloadFlags("D")
        Catch ex As Exception
            MessageBox.Show("Error deleting Item: " & Text & " ." & vbCrLf & ex.Message)
            Exit Function
        End Try
        Return True

    End Function
    '.....................................................................
    Public Overrides Function GetFldsFromDBSql() As String
        ' Builds the ItemText column in SQL to match TextA, adding " (JID:n)" when IDs are shown.
        ' The left joins keep jobs that have no site or customer. The customer join supplies
        ' CustomerName for the ordering in GetItemsFromDBSql.
        Return "Select J.*, JobTitle " &
                     IIf(gb.DBPrefs.bShowIDs, " +' (JID:'+" & gb.Dbo.SqlInt2String("J.DID") & "+')'", "") & " as ItemText " & _
                     "from ((WS_Jobs J Left Join " & _
                     "WS_Sites S on J.Site_ID=S.Site_ID) Left Join " & _
                    "WS_Customers C on S.Customer_ID=C.Customer_ID) "
    End Function
    '.....................................................................
    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() & " where J.Job_ID=" & ItemID
    End Function
    '.....................................................................
    Public Overrides Function GetItemIDFromDBSql() As String
        ' Title, DID and company together must pick out a single row for AddtoDB to get the right
        ' Job_ID back.
        Return ("Select Job_ID From WS_Jobs Where JobTitle='" & Replace(JobTitle, "'", "''") & "' " & _
                 " and DID=" & DID.ToString & _
                 " and Cmp_ID=" & gb.Cmp_ID.ToString)
    End Function
    '.....................................................................
    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints is appended straight after the company filter, so it must be empty or begin
        ' with a connector such as " and".
        Return GetFldsFromDBSql() & _
        " Where J.Cmp_ID=" & gb.Cmp_ID.ToString & Constraints & _
        " Order by J.JobStartDate, C.CustomerName "
    End Function
    '.....................................................................
    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)
        ItemID = Rw.Item("Job_ID")
        ItemText = ""
        ' Fields are reset before reading so that null columns do not keep values from a
        ' previously loaded row. Team_ID and FlatRateFee are not reset, so a null column leaves
        ' them unchanged.
        Site_ID = 0

        Try
            JobStartDate = Date.Today.AddDays(1).ToShortDateString & " " & gb.DBPrefs.strJobTime
        Catch ex As Exception
            JobStartDate = Date.Today.AddDays(1).AddHours(18)
        End Try
        ' A provisional end date, used only when the end column is null.
        JobEndDate = JobStartDate

        JobTitle = ""
        Status = "ToDo"
        Comments = ""


        If Not IsDBNull(Rw.Item("DID")) Then DID = Rw.Item("DID")
        If Not IsDBNull(Rw.Item("ItemText")) Then ItemText = Rw.Item("ItemText")
        If Not IsDBNull(Rw.Item("Site_ID")) Then Site_ID = Rw.Item("Site_ID")
        If Not IsDBNull(Rw.Item("Team_ID")) Then Team_ID = Rw.Item("Team_ID")
        If Not IsDBNull(Rw("JobStartDate")) Then JobStartDate = Rw("JobStartDate")
        If Not IsDBNull(Rw("JobEndDate")) Then
            JobEndDate = Rw("JobEndDate")
            ' Clamps an end date that comes before the start: a start of 09:00 with an end of
            ' 08:00 becomes an end of 09:00.
            If JobEndDate < JobStartDate Then JobEndDate = JobStartDate
        Else
            ' A null end date is derived from the start, the same way the constructor does it.
            JobEndDate = gb.DBPrefs.GetDefJobEndDate(JobStartDate)
        End If

        If Not IsDBNull(Rw("JobTitle")) Then JobTitle = Rw("JobTitle")
        If Not IsDBNull(Rw("Status")) Then Status = Rw("Status")
        If Not IsDBNull(Rw("FlatRateFee")) Then FlatRateFee = Rw("FlatRateFee")
        If Not IsDBNull(Rw("Comments")) Then Comments = Rw("Comments")

        ' Runs last because its query filters on ItemID, which is set at the top of this method.
        GetEmps()
    End Sub
    '........................................................................
    Sub GetEmps()
        'get all assignments for the job

        Dim Ass As clsAss = Nothing
        Dim Assign_ID As Integer

        Sql = "Select * from WS_Assignments Where Job_ID=" & Me.ItemID & " Order by Pos"
        Dr = gb.Dbo.GenGetReader(Sql)
        Try
            Do While Dr.Read
                Assign_ID = Dr.Item("Assign_ID")

                ' Only assignments already loaded in gb.XAsss are attached, so the assignments
                ' must be loaded before jobs. Rows not found there are skipped.
                If gb.XAsss.oItems.Contains(Assign_ID) Then

                    Ass = CType(gb.XAsss.oItems.Item(Assign_ID), clsAss)
                    Assignments.Add(Ass.ItemID, Ass)
                End If
            Loop
        Finally
            ' Closes the reader even when a cast or a duplicate Add throws.
            Dr.Close()
        End Try

    End Sub

    '........................................................................
    Sub GetEmpsAssignedFromAssignments()

        Dim Ass As clsAss = Nothing, Emp As clsEmployee = Nothing

        ' Cleared first so that repeated calls rebuild the list instead of appending to it.
        EmpsAssigned.Clear()
        With Me.Assignments.GetEnumerator

            Do While .MoveNext
                Ass = CType(CType(.Current, System.Collections.DictionaryEntry).Value, clsAss)
                gb.XEmployees.FindItemWithID(Ass.Employee_ID, Emp)

                ' ItemID > 0 skips entries without a real employee. Contains goes through Equals,
                ' so an employee who appears in several assignments is listed once.
                If Emp.ItemID > 0 And Not EmpsAssigned.Contains(Emp) Then
                    EmpsAssigned.Add(Emp)
                End If
            Loop
        End With

    End Sub
    '.....................................................................
    Public Overrides Function GetItemTextFromDBSql() As String
        ' Matches titles without regard to case by uppercasing both the column and the value.
        Return GetFldsFromDBSql() & _
        " Where J.Cmp_ID=" & gb.Cmp_ID.ToString & _
        " and " & gb.Dbo.SqlUpper() & "(JobTitle)='" & Replace(JobTitle.ToUpper, "'", "''") & "' "
    End Function

    '........................................................................
    Public Overrides Sub Show(ByVal JobNum As Integer)
        ' Disposes any earlier job form so that only one instance stays in gb.frmJob. bLoaded
        ' stays False while Setup runs.
        If gb.frmJob IsNot Nothing Then gb.frmJob.Dispose()
        gb.frmJob = New formJobAddEdit
        gb.frmJob.fMain = gb.frmMain
        gb.frmJob.bLoaded = False
        gb.frmJob.WindowState = FormWindowState.Normal
        gb.frmJob.Setup()
        gb.frmJob.bLoaded = True
        ' The job to display is set after Setup and before the modal ShowDialog, which blocks
        ' until the form closes.
        gb.frmJob.ShowItem = JobNum
        gb.frmJob.ShowDialog()
    End Sub
    '........................................................................
    Public Sub ResetJobTitle()
        ' Combines the start date in the preferred format, the 12-hour time (for example "06:00
        ' PM") and the customer site text. A job with no loaded site ends with a trailing space.
        JobTitle = JobStartDate.ToString(gb.Pref.Display_mmddyy) & " " & JobStartDate.ToString("hh:mm tt") & " " & CustomerSite()
        If gb.DBPrefs.bJobTitleIncludeID Then
            ' The ID becomes part of the stored title, so if bShowIDs is also set, TextA shows "
            ' (JID:n)" twice.
            JobTitle &= " (JID:" & DID.ToString & ")"
        End If
    End Sub
End Class
