''' <summary>
''' Represents one employee row of WS_Employees. It builds the SQL to insert, update, select and
''' delete that row and copies reader columns into its public fields. AddtoDB and SavetoDB run the
''' generated statement, rewrite the unavailable-day rows from the in-memory list, make sure the
''' primary team membership exists, and then set reload flags. Deletion takes two calls:
''' IsOkToRemoveFromDB asks the user and sets bDeleteAss, then RemoveFromDB deletes the row and
''' clears assignments, team-lead links, memberships and unavailable days. Every text field goes
''' through SqlText before it is placed in a quoted literal, and the nested clsUADay holds one
''' unavailable date or time span.
''' </summary>
Public Class clsEmployee : Inherits clsItem
    Public Firstname As String = ""
    Public Lastname As String = ""
    Public StreetAddr As String = ""
    Public City As String = ""
    Public State As String = ""
    Public Zip As String = ""
    Public HomePhone As String = ""
    Public WorkPhone As String = ""
    Public CellPhone As String = ""
    Public Email As String = ""
    ''' <summary>
    ''' Defaults to the moment the object is created; the constructor and GetData reset it to Now
    ''' again.
    ''' </summary>
    Public StartDate As Date = Now()
    ''' <summary>
    ''' Only GetData sets this; no insert or update statement here writes it.
    ''' </summary>
    Public LastLoginDate As Date
    Public Clss As String = ""
    Public DuesPaid As String = ""
    Public FeesOwed As Double = 0.0
    Public FeesDue As Double = 0.0
    Public MeetingsAttended As Integer = 0
    ''' <summary>
    ''' Holds clsUADay entries. GetUnAvailableDays fills it ordered by day and start time, and
    ''' SetUnAvailableDays writes the whole list back.
    ''' </summary>
    Public UnAvailableDays As New ArrayList
    Public InternetDisplayPrivilege As Integer = 1
    Public Password As String = ""
    Public TimeAvailable As String = ""
    ''' <summary>
    ''' The default is a one-byte array, which AddtoDB treats as having no image; only a length
    ''' above 1 gets saved.
    ''' </summary>
    Public Image_Bytes() As Byte = New Byte(0) {}
    Public HourlyRate As Double = 0.0
    ''' <summary>
    ''' A value of 0 or less means no primary team, so PrimaryTeamUpdate adds no membership.
    ''' </summary>
    Public PrimaryTeam_ID As Integer
    ''' <summary>
    ''' When True, PrimaryTeamUpdate deletes every membership except the one for PrimaryTeam_ID.
    ''' </summary>
    Public bRemoveFromOtherTeams As Boolean
    ''' <summary>
    ''' IsOkToRemoveFromDB sets this; when it is False, RemoveFromDB moves the assignments to
    ''' Employee_ID 0 instead.
    ''' </summary>
    Public bDeleteAss As Boolean = False ' only deletes assignments if this is set

    Public Sub New()
        ItemID = 0
        DIDfld = "EmpDID"
        Lastname = ""
        StartDate = Now()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Gives "Lastname, Firstname", in the same format as the ItemText column built by
    ''' GetFldsFromDBSql; with both names empty it returns ", ".
    ''' </summary>
    Public Overrides ReadOnly Property TextA() As String
        Get
            Return Lastname & ", " & Firstname
        End Get
    End Property
    ''' <summary>
    ''' The trim drops the space left by a missing name, e.g. Lastname "Lee" and Firstname "" give
    ''' "Lee".
    ''' </summary>
    Public Overrides ReadOnly Property TextARaw() As String
        Get
            Return (Lastname & " " & Firstname).Trim
        End Get
    End Property
    Public ReadOnly Property NameFL() As String
        Get
            Return Firstname & " " & Lastname
        End Get
    End Property
    ''' <summary>
    ''' Separators stay even when parts are empty, e.g. with only a Zip of 12345 the result is ", ,
    ''' 12345".
    ''' </summary>
    Public ReadOnly Property Address() As String
        Get
            Return StreetAddr & ", " & City & ", " & State & " " & Zip
        End Get
    End Property
    ''' <summary>
    ''' The column list and the values list must stay in the same order. Money values use the
    ''' invariant culture with two decimals, e.g. 12.5 becomes 12.50, so a comma decimal separator
    ''' cannot add an extra value. Employee_ID is not written; AddtoDB reads it back afterwards.
    ''' </summary>
    Public Overrides Function AddtoDBSql() As String
        Return "Insert into WS_Employees " & _
            "(Cmp_ID,DID,FirstName,LastName,StreetAddr,City,State,Zip,HomePhone,WorkPhone,CellPhone,Email,StartDate," & _
            "ActiveFlag,Class,DuesPaid,FeesOwed,FeesDue,MeetingsAttended,InternetDisplayPrivilege,InternetPassword,TimeAvailable,HourlyRate,PrimaryTeam_ID) " & _
            "values (" & Cmp_ID.ToString() & "," & _
            DID.ToString() & ",'" & _
            SqlText(Firstname) & "','" & _
            SqlText(Lastname) & "','" & _
            SqlText(StreetAddr) & "','" & _
            SqlText(City) & "','" & _
            SqlText(State) & "','" & _
            SqlText(Zip) & "','" & _
            SqlText(HomePhone) & "','" & _
            SqlText(WorkPhone) & "','" & _
            SqlText(CellPhone) & "','" & _
            SqlText(Email) & "'," & _
            Dbo.SqlDate(StartDate) & ",'" & _
            SqlText(ActiveFlag) & "','" & _
            SqlText(Clss) & "','" & _
            SqlText(DuesPaid) & "'," & _
            FeesOwed.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & "," & _
            FeesDue.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & "," & _
            MeetingsAttended & ",'" & _
            InternetDisplayPrivilege.ToString() & "','" & _
            SqlText(Password) & "','" & _
            SqlText(TimeAvailable) & "'," & _
            HourlyRate.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & _
            "," & PrimaryTeam_ID.ToString & _
            ")"
    End Function
    Public Overrides Function AddtoDB(ByVal bNotify As Boolean, ByVal bNextDID As Boolean) As Boolean
        Dim sSql As String
        ' When NoWrite reports True, nothing is written and the call returns False.
        If NoWrite() Then Return False
        Try
            ' The DID must be set before the SQL is built, because the insert includes it.
            If bNextDID Then DID = NextDID()
            sSql = AddtoDBSql()
            Dbo.GenNonQuerySql(sSql)
            ' Reads the new Employee_ID back by first name, last name and company. The image,
            ' unavailable-day and team rows that follow all key on ItemID, so this must come
            ' before them.
            ItemID = GetItemIDFromDB()
            If Image_Bytes.Length > 1 Then
                Dbo.SaveImageToDatabase(Image_Bytes, ItemID)
                ' Resetting to the one-byte default keeps a later AddtoDB from saving the same
                ' image bytes again.
                Image_Bytes = New Byte(0) {}
            End If
            ' Replaces the stored unavailable days with the in-memory list, then ensures primary
            ' team membership; both use the ItemID just read.
            SetUnAvailableDays()
            PrimaryTeamUpdate()
            ' AddtoDB passes "A" here, SavetoDB passes "S", and RemoveFromDB passes "D".
            SetReloadFlags("A")
            If bNotify Then MessageBox.Show(Lastname & ", " & Firstname & " added.")
            Return True
        Catch ex As Exception
            MessageBox.Show("Error adding Employee: " & Lastname & ", " & Firstname & " ." & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Selects the row by ItemID and leaves Cmp_ID and DID unchanged. FeesOwed and FeesDue are
    ''' written as quoted text with up to two decimals in the current culture (12.5 gives '12.5').
    ''' HourlyRate is unquoted with exactly two invariant decimals (12.50).
    ''' </summary>
    Public Overrides Function SavetoDBSql() As String
        Return "Update WS_Employees Set " & _
            "Firstname='" & SqlText(Firstname) & "'," & _
            "Lastname='" & SqlText(Lastname) & "'," & _
            "StreetAddr='" & SqlText(StreetAddr) & "'," & _
            "City='" & SqlText(City) & "'," & _
            "State='" & SqlText(State) & "'," & _
            "Zip='" & SqlText(Zip) & "'," & _
            "HomePhone='" & SqlText(HomePhone) & "'," & _
            "WorkPhone='" & SqlText(WorkPhone) & "'," & _
            "CellPhone='" & SqlText(CellPhone) & "'," & _
            "Email='" & SqlText(Email) & "'," & _
            "StartDate=" & Dbo.SqlDate(StartDate) & ", " & _
            "ActiveFlag='" & SqlText(ActiveFlag) & "'," & _
            "Class='" & SqlText(Clss) & "'," & _
            "DuesPaid='" & SqlText(DuesPaid) & "'," & _
            "FeesOwed='" & FeesOwed.ToString("0.##") & "'," & _
            "FeesDue='" & FeesDue.ToString("0.##") & "', " & _
            "MeetingsAttended=" & MeetingsAttended & "," & _
            "InternetDisplayPrivilege=" & InternetDisplayPrivilege.ToString() & "," & _
            "InternetPassword='" & SqlText(Password) & "'," & _
            "TimeAvailable='" & SqlText(TimeAvailable) & "', " & _
            "HourlyRate =" & HourlyRate.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & ", " & _
            "PrimaryTeam_ID=" & PrimaryTeam_ID.ToString() & " " & _
            "where Employee_ID=" & ItemID
    End Function
    ''' <summary>
    ''' Does the same follow-up work as AddtoDB, but saves no image and does no ID lookup, because
    ''' ItemID already identifies the row.
    ''' </summary>
    Public Overrides Function SavetoDB() As Boolean
        Dim sSql As String
        If NoWrite() Then Return False
        Try
            sSql = SavetoDBSql()
            Dbo.GenNonQuerySql(sSql)
            SetUnAvailableDays()
            PrimaryTeamUpdate()
            SetReloadFlags("S")
        Catch ex As Exception
            MessageBox.Show("Error updating Employee: " & Lastname & ", " & Firstname & " ." & vbCrLf & ex.Message)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Counts this employee's WS_Assignments rows to decide which questions to ask. If the table
    ''' cannot be read, it shows a message and returns False, so no delete takes place.
    ''' </summary>
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim tab As DataTable
        Dim sSql As String
        Dim bOK As Boolean = True
        Try
            sSql = "Select * from WS_Assignments where WS_Assignments.Employee_ID=" & ItemID
            tab = Dbo.GetTab(sSql, "RefsJobs")
            ' When assignments exist, both questions are always asked whatever bAsk says, and the
            ' second one is asked even if the first is answered No.
            If tab.Rows.Count > 0 Then
                Dim s As String = Text & " is currently assigned to " & tab.Rows.Count & " Job(s)." & _
                ControlChars.NewLine & "Do you still want to delete him?"
                bOK = MessageBox.Show(s, "Delete Employee", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
                ' Records the answer for RemoveFromDB: Yes deletes the assignments, No keeps them
                ' with Employee_ID 0.
                bDeleteAss = MessageBox.Show("Do you want to delete his " & tab.Rows.Count & " Assignment(s)." & _
                                             ControlChars.NewLine & "(otherwise they become unassigned 'None')?", "Delete Employee's Assignments", _
             MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
            Else
                ' With no assignments, bDeleteAss keeps its previous value, and bAsk False
                ' approves without asking.
                If bAsk Then
                    bOK = MessageBox.Show("Delete Employee: " & Text & "?", "Delete Employee?", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
                Else : bOK = True
                End If
            End If
            Return bOK
        Catch ex As Exception
            MessageBox.Show("Unable to read WS_Employees Table in Database." & ControlChars.NewLine & _
                "Table may be in Edit mode.")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes the employee row first, and a failure there returns False before any dependent table
    ''' is touched. Each later cleanup step has its own Try, so one failure does not stop the rest.
    ''' Failures on assignments, team lead or membership only show a message, while a failure on
    ''' unavailable days returns False and skips SetReloadFlags.
    ''' </summary>
    Public Overrides Function RemoveFromDB() As Boolean
        If NoWrite() Then Return False
        Dim sSql As String
        Try
            sSql = "Delete from WS_Employees where Employee_ID=" & ItemID
            Dbo.GenNonQuerySql(sSql)
        Catch ex As Exception
            MessageBox.Show("Error deleting Employee: " & Lastname & ", " & Firstname & " ." & vbCrLf & ex.Message)
            Return False
        End Try
        Try
            If bDeleteAss Then
                sSql = "Delete from WS_Assignments where Employee_ID=" & ItemID
            Else
                ' The assignment rows stay, with Employee_ID 0, which the delete dialog calls
                ' 'None'.
                sSql = "Update WS_Assignments set Employee_ID=0 where Employee_ID=" & ItemID
            End If
            Dbo.GenNonQuerySql(sSql)
        Catch ex As Exception
            MessageBox.Show("Error removing Job assignments for Employee: " & Lastname & ", " & Firstname & " ." & vbCrLf & ex.Message)
        End Try
        Try
            ' Teams this employee led keep existing, with TeamLead_ID set to 0.
            sSql = "Update WS_Teams set TeamLead_ID=0 where TeamLead_ID=" & ItemID
            Dbo.GenNonQuerySql(sSql)
        Catch ex As Exception
            MessageBox.Show("Error removing Team Lead for Employee: " & Lastname & ", " & Firstname & " ." & vbCrLf & ex.Message)
        End Try
        Try
            sSql = "Delete from WS_TeamMems where Employee_ID=" & ItemID
            Dbo.GenNonQuerySql(sSql)
        Catch ex As Exception
            MessageBox.Show("Error removing Team Membership for Employee: " & Lastname & ", " & Firstname & " ." & vbCrLf & ex.Message)
        End Try
        Try
            sSql = "Delete from WS_UnAvailableDays where Employee_ID=" & ItemID
            Dbo.GenNonQuerySql(sSql)
        Catch ex As Exception
            MessageBox.Show("Error deleting UnavailableDays for Employee: " & Lastname & ", " & Firstname & " ." & vbCrLf & ex.Message)
            Return False
        End Try
        SetReloadFlags("D")
        Return True
    End Function
    ''' <summary>
    ''' Adds a computed ItemText column in "Lastname, Firstname" form, which GetData reads and
    ''' GetItemTextFromDBSql matches against.
    ''' </summary>
    Public Overrides Function GetFldsFromDBSql() As String
        Return "Select *,Lastname+', '+Firstname as ItemText from WS_Employees "
    End Function
    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() & " where Employee_ID=" & ItemID
    End Function
    ''' <summary>
    ''' AddtoDB uses this to find the row it just inserted, matching by name within the company.
    ''' </summary>
    Public Overrides Function GetItemIDFromDBSql() As String
        Return "Select Employee_ID From WS_Employees Where " & _
        "Firstname='" & SqlText(Firstname) & "' and Lastname='" & SqlText(Lastname) & "' " & _
        " and Cmp_ID=" & Cmp_ID.ToString
    End Function
    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints is appended straight after the Cmp_ID test, so it must be empty or begin
        ' with a connector such as " and ".
        Return GetFldsFromDBSql() & " Where Cmp_ID=" & Cmp_ID.ToString() & Constraints & " Order by Lastname,Firstname "
    End Function
    ''' <summary>
    ''' Resets every loaded field to its default first, some from DBPrefs and strDefTimeAvailable,
    ''' so a NULL column gets the default instead of a value left from an earlier row. It then
    ''' copies each non-NULL column. Employee_ID is read without a NULL check, and LastLoginDate is
    ''' not reset, so it keeps its old value when the column is NULL.
    ''' </summary>
    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)
        ItemID = Rw("Employee_ID")
        ItemText = ""
        Firstname = ""
        Lastname = ""
        StreetAddr = ""
        City = ""
        State = DBPrefs.gState
        Zip = ""
        HomePhone = ""
        WorkPhone = ""
        CellPhone = ""
        Firstname = ""
        Lastname = ""
        Email = ""
        StartDate = Now()
        ActiveFlag = "Y"
        Clss = ""
        DuesPaid = "N"
        FeesOwed = 0.0
        FeesDue = 0.0
        MeetingsAttended = 0
        HourlyRate = 0.0
        InternetDisplayPrivilege = DBPrefs.IDefRefIDPriv
        Password = DBPrefs.strDefRefIntPassword
        TimeAvailable = strDefTimeAvailable
        PrimaryTeam_ID = 0
        If Not IsDBNull(Rw("DID")) Then DID = Rw("DID")
        If Not IsDBNull(Rw("ItemText")) Then ItemText = Rw("ItemText")
        If Not IsDBNull(Rw("Firstname")) Then Firstname = Rw("Firstname")
        If Not IsDBNull(Rw("Lastname")) Then Lastname = Rw("Lastname")
        If Not IsDBNull(Rw("StreetAddr")) Then StreetAddr = Rw("StreetAddr")
        If Not IsDBNull(Rw("City")) Then City = Rw("City")
        If Not IsDBNull(Rw("State")) Then State = Rw("State")
        If Not IsDBNull(Rw("Zip")) Then Zip = Rw("Zip")
        If Not IsDBNull(Rw("HomePhone")) Then HomePhone = Rw("HomePhone")
        If Not IsDBNull(Rw("WorkPhone")) Then WorkPhone = Rw("WorkPhone")
        If Not IsDBNull(Rw("CellPhone")) Then CellPhone = Rw("CellPhone")
        If Not IsDBNull(Rw("Email")) Then Email = Rw("Email")
        If Not IsDBNull(Rw("StartDate")) Then StartDate = Rw("StartDate")
        If Not IsDBNull(Rw("ActiveFlag")) Then ActiveFlag = Rw("ActiveFlag")
        If Not IsDBNull(Rw("Class")) Then Clss = Rw("Class")
        If Not IsDBNull(Rw("DuesPaid")) Then DuesPaid = Rw("DuesPaid")
        If Not IsDBNull(Rw("FeesOwed")) Then FeesOwed = Rw("FeesOwed")
        If Not IsDBNull(Rw("FeesDue")) Then FeesDue = Rw("FeesDue")
        If Not IsDBNull(Rw("MeetingsAttended")) Then MeetingsAttended = Rw("MeetingsAttended")
        If Not IsDBNull(Rw("InternetDisplayPrivilege")) Then InternetDisplayPrivilege = Rw("InternetDisplayPrivilege")
        If Not IsDBNull(Rw("InternetPassword")) Then Password = Rw("InternetPassword")
        If Not IsDBNull(Rw("TimeAvailable")) Then TimeAvailable = Rw("TimeAvailable")
        If Not IsDBNull(Rw("HourlyRate")) Then HourlyRate = Rw("HourlyRate")
        If Not IsDBNull(Rw("PrimaryTeam_ID")) Then PrimaryTeam_ID = Rw("PrimaryTeam_ID")
        If Not IsDBNull(Rw("LastLoginDate")) Then LastLoginDate = Rw("LastLoginDate")
    End Sub
    ''' <summary>
    ''' Loads this employee's unavailable days, ordered by day and then start time. Clear runs after
    ''' the reader opens, so if the query throws, the list keeps its earlier entries. UnAvailableDay
    ''' is read without a NULL check, while the other three columns keep the clsUADay defaults when
    ''' NULL.
    ''' </summary>
    Public Sub GetUnAvailableDays()
        Dim sSql As String
        Dim aUADay As clsUADay
        Try
            sSql = "Select * from WS_UnAvailableDays where Employee_ID=" & _
            ItemID & " Order by UnAvailableDay Asc, StartTime Asc "
            Dr2 = Dbo.GenGetReader(sSql)
            UnAvailableDays.Clear()
            Do While Dr2.Read
                aUADay = New clsUADay
                aUADay.dtUADate = Dr2("UnAvailableDay")
                If Not IsDBNull(Dr2("PartialDay")) Then aUADay.IPartialDay = Dr2("PartialDay")
                If Not IsDBNull(Dr2("StartTime")) Then aUADay.dtStart = Dr2("StartTime")
                If Not IsDBNull(Dr2("EndTime")) Then aUADay.dtEnd = Dr2("EndTime")
                UnAvailableDays.Add(aUADay)
            Loop
            Dr2.Close()
        Catch ex As Exception
            MessageBox.Show("Unable to read UnAvailableDays Table in Database." & ControlChars.NewLine & _
            "Table may be in Edit mode" & ControlChars.NewLine & "Database may not be a Ref Scheduler Database.")
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the stored days as a delete followed by one insert per list entry. The inserts
    ''' still run after a failed delete. Each insert has its own Try, so one bad entry shows its
    ''' message and the rest are still written. The day goes through SqlDate and the start and end
    ''' times through SqlDateTime.
    ''' </summary>
    Public Sub SetUnAvailableDays()
        Dim aUADay As clsUADay
        Dim sSql As String
        Dim ex As Exception
        If NoWrite() Then Exit Sub
        Try
            sSql = "Delete from WS_UnAvailableDays where Employee_ID=" & ItemID
            Dbo.GenNonQuerySql(sSql)
        Catch ex
            MessageBox.Show("Error removing Unavailable Days for Employee: " & Lastname & ", " & Firstname & " ." & vbCrLf & ex.Message)
        End Try
        For Each aUADay In UnAvailableDays
            Try
                sSql = "Insert into WS_UnAvailableDays " & _
                "(Cmp_ID,Employee_ID,UnAvailableDay,PartialDay,StartTime,EndTime) " & _
                "values (" & Cmp_ID.ToString() & "," & ItemID & "," & Dbo.SqlDate(aUADay.dtUADate) & "," & _
                aUADay.IPartialDay.ToString & "," & _
                Dbo.SqlDateTime(aUADay.dtStart) & "," & _
                Dbo.SqlDateTime(aUADay.dtEnd) & ")"
                Dbo.GenNonQuerySql(sSql)
            Catch ex
                MessageBox.Show(ex.Message)
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Follows employee, team membership, team, job and assignment to find this employee's
    ''' assignments on jobs starting after now, then removes each through XAsss. The IDs are
    ''' collected first and removed only after the reader is closed; entries that come back Nothing
    ''' are skipped.
    ''' </summary>
    Public Sub RemoveTeamAssignments()
        Dim Dr As OleDbDataReader
        Dim aAlist As New ArrayList
        Dim sSql As String
        Dim AssID As Integer

        If NoWrite() Then Exit Sub
        sSql = "Select Distinct A.Assign_ID from " & _
               "((((WS_Employees E Left Join WS_TeamMems CE on E.Employee_ID=CE.Employee_ID) " & _
               "Left Join WS_Teams T on CE.Team_ID=T.Team_ID) " & _
               "left join WS_Jobs J on T.Team_ID=J.Team_ID) " & _
               "Left Join WS_Assignments A on J.Job_ID=A.Job_ID) " & _
               "Where J.JobStartDate > " & Dbo.SqlDate(Now()) & " and A.Employee_ID=" & ItemID.ToString
        Dr = Dbo.GenGetReader(sSql)
        aAlist.Clear()
        Do While Dr.Read
            If Not IsDBNull(Dr(0)) Then
                AssID = Dr(0)
                A = DirectCast(XAsss.oItems(AssID), clsAss)
                aAlist.Add(A)
            End If
        Loop
        Dr.Close()
        For Each A In aAlist
            If A IsNot Nothing Then XAsss.Remove(A.ItemID)
        Next
    End Sub
    ''' <summary>
    ''' Creates an assignment for this employee on each job of Team_ID that starts after now,
    ''' inserting it with a new DID and reading its ID back. It is added to XAsss only if that ID is
    ''' not already a key, and a team with no future jobs adds nothing.
    ''' </summary>
    Public Sub AddTeamAssignments(ByVal Team_ID As Integer)
        Dim aAss As clsAss
        Dim sSql As String
        Dim Dr As OleDbDataReader
        Dim iJob_ID As Integer

        If NoWrite() Then Exit Sub

        sSql = "Select Distinct J.Job_ID from " & _
           "(WS_Teams T Left join WS_Jobs J on T.Team_ID=J.Team_ID) " & _
           "Where J.JobStartDate > " & Dbo.SqlDate(Now()) & " and T.Team_ID=" & Team_ID.ToString
        Dr = Dbo.GenGetReader(sSql)
        Do While Dr.Read
            iJob_ID = Dr(0)
            aAss = New clsAss
            aAss.Employee_ID = ItemID
            aAss.Job_ID = iJob_ID
            aAss.G = XJobs.oItems(iJob_ID)
            aAss.AddtoDB(False, True)
            aAss.ItemID = aAss.GetItemIDFromDB()
            If Not XAsss.oItems.Contains(aAss.ItemID) Then XAsss.oAdd(aAss)
        Loop
        Dr.Close()
    End Sub
    ''' <summary>
    ''' AddtoDB and SavetoDB call this after writing the employee. It optionally removes the other
    ''' team memberships, then adds a membership for PrimaryTeam_ID if none exists, loading that
    ''' team from the database for the new clsTmem.
    ''' </summary>
    Public Sub PrimaryTeamUpdate()
        Dim sSql As String
        If bRemoveFromOtherTeams Then
            ' With PrimaryTeam_ID 0 and the flag set, the condition Team_ID<>0 removes every
            ' membership the employee has.
            sSql = "Delete from WS_TeamMems Where Employee_ID=" & ID.ToString & " and Team_ID<>" & PrimaryTeam_ID.ToString
            Dbo.GenNonQuerySql(sSql)
        End If

        If PrimaryTeam_ID > 0 Then
            sSql = "Select * from WS_TeamMems Where Employee_ID=" & ID.ToString & " and Team_ID=" & PrimaryTeam_ID.ToString
            Dr = Dbo.GenGetReader(sSql)
            ' HasRows is captured before the reader closes, and the reader is closed before the
            ' new membership insert runs.
            Dim bHasRows As Boolean = Dr.HasRows
            Dr.Close()
            If Not bHasRows Then 'add new member
                M = New clsTmem
                M.Emp = Me
                T = New clsTeam
                T.GetFromDB(PrimaryTeam_ID)
                M.Team = T
                M.AddtoDB(False, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the add/edit form modally, showing the item given by RefNum.
    ''' </summary>
    Public Overloads Overrides Sub Show(ByVal RefNum As Integer)

        frmRef = New formEmpAddEdit
        frmRef.WindowState = FormWindowState.Normal
        frmRef.Setup()
        frmRef.ShowItem = RefNum
        frmRef.ShowDialog()
    End Sub
    ''' <summary>
    ''' Matches the name without regard to case by uppercasing both sides, e.g. ItemText "lee, ann"
    ''' matches a stored Lee and Ann because "LEE, ANN" equals "LEE, ANN"; Dbo.SqlUpper supplies the
    ''' SQL upper-case function.
    ''' </summary>
    Public Overrides Function GetItemTextFromDBSql() As String
        Return GetFldsFromDBSql() & " Where Cmp_ID=" & Cmp_ID.ToString() & " and " & _
            Dbo.SqlUpper() & "(Lastname+', '+Firstname)='" & SqlText(ItemText.ToUpper()) & "' "
    End Function
    ''' <summary>
    ''' One unavailable date. When IPartialDay is 1, only dtStart to dtEnd is blocked, and ToText
    ''' shows the date followed by something like "09:00 AM-01:30 PM"; any other value shows only
    ''' the date.
    ''' </summary>
    Public Class clsUADay
        Public dtUADate As Date
        Public IPartialDay As Integer = 0
        Public dtStart As Date
        Public dtEnd As Date
        Public Function ToText() As String
            If IPartialDay = 1 Then
                Return dtUADate.ToString(Pref.Display_mmddyy) & _
                          " " & dtStart.ToString("hh:mm tt") & _
                          "-" & dtEnd.ToString("hh:mm tt")
            Else : Return dtUADate.ToString(Pref.Display_mmddyy)
            End If
        End Function
    End Class
End Class
