' Holds one row of WS_Assignments: a job ID, an employee ID, a position, four Y/N status flags and
' pay figures. The clsItem overrides turn these fields into SQL text for insert, update, delete
' and select, and GetData fills them back from an OleDbDataReader row. Display text is built from
' the global XJobs, XEmployees and XSites caches, not from the database. GetData sets G only when
' the row's job is already in XJobs; if it is not, G stays Nothing and the job-based text falls
' back to "None" or ShortTextA.
Option Strict Off
Option Explicit On

Imports WSCode.clsGlobals

Public Class clsAss
    Inherits clsItem

    Public Job_ID As Integer
    Public Employee_ID As Integer
    Public Pos As Integer
    Public NotfRef As Boolean
    Public ConfRef As Boolean
    Public RemdRef As Boolean
    Public PaidRef As Boolean
    Public EmpHrlyRate As Double
    Public HoursWorked As Double
    Public FlatRateFee As Double
    Public G As clsJob
    Private I As Integer
    Private NRows As Integer
    Private IPos As Integer
    Private Sql As String

    ''' <summary>
    ''' ItemID 0 marks an assignment not yet saved, which is what makes Text and ShortText return
    ''' "(new)". The fee starts at the preference default, as GetData also does.
    ''' </summary>
    Public Sub New()
        ItemID = 0
        DIDfld = "AssDID"
        FlatRateFee = DBPrefs.DefEmpFee
    End Sub
    ''' <summary>
    ''' A2 is ByRef, so a Nothing argument is replaced by a new instance that the caller receives. G
    ''' is copied as a reference, so both objects point at the same job object.
    ''' </summary>
    Public Sub CopyAss(ByRef A2 As clsAss)
        If A2 Is Nothing Then A2 = New clsAss
        A2.ItemID = Me.ItemID
        A2.DID = Me.DID
        A2.Job_ID = Me.Job_ID
        A2.G = Me.G
        A2.Employee_ID = Me.Employee_ID
        A2.Pos = Me.Pos
        A2.NotfRef = Me.NotfRef
        A2.ConfRef = Me.ConfRef
        A2.RemdRef = Me.RemdRef
        A2.PaidRef = Me.PaidRef
        A2.bInGrid = Me.bInGrid
        A2.EmpHrlyRate = Me.EmpHrlyRate
        A2.HoursWorked = Me.HoursWorked
        A2.FlatRateFee = Me.FlatRateFee
    End Sub
    Public Overrides ReadOnly Property Text() As String
        Get
            If ItemID = 0 Then
                Text = "(new)"
            Else
                Text = TextA
            End If
        End Get
    End Property

    Public Overrides ReadOnly Property TextA() As String
        Get
            ' With DBPrefs.bShowIDs set, an item whose DID is 42 reads like "JobTitle: Employee
            ' (AID:42)". Otherwise the ID suffix is dropped.
            TextA = JobTitle & ": " & RefName & IIf(DBPrefs.bShowIDs, " (AID:" & DID.ToString() & ")", "")

        End Get
    End Property

    Public ReadOnly Property ShortText() As String
        Get
            If ItemID = 0 Then
                ShortText = "(new)"
            Else
                ShortText = ShortTextA
            End If
        End Get
    End Property

    Public ReadOnly Property ShortTextA() As String
        Get
            ShortTextA = JobTitle & ": " & RefName

        End Get
    End Property
    ''' <summary>
    ''' ICalText chooses the layout: 1 gives IDs plus the employee name, 2 gives IDs plus the site
    ''' (a map link when bHyperlink is set), and any other value gives the job's full start and end
    ''' date-times. dtofBx is compared with the start date to decide whether the start time is
    ''' shown.
    ''' </summary>
    Public ReadOnly Property CalText(ByVal ICalText As Integer, ByVal dtofBx As Date, ByVal bHyperlink As Boolean, ByVal E2 As clsEmployee, ByVal S2 As clsSite) As String
        Get
            Dim FromLoc As String = "", OkForContact As Boolean = False, temps As String = ""
            If ItemID = 0 Then
                CalText = "(new)"
            ElseIf G Is Nothing Then
                CalText = ShortTextA
            ElseIf ICalText = 1 Then
                ' The start time is shown only for a single-day job or in the start day's box. For
                ' a job running Monday 9:00 AM to Tuesday, Monday's box shows "09:00 AM" and
                ' Tuesday's box omits it.
                If G.JobStartDate.Date = G.JobEndDate.Date Or G.JobStartDate.Date = dtofBx Then
                    CalText = " JID:" & G.DID.ToString() & ", AID:" & DID.ToString() & ", " & G.JobStartDate.ToString("hh:mm tt") & ", " & RefName
                Else
                    CalText = " JID:" & G.DID.ToString() & ", AID:" & DID.ToString() & ", " & RefName
                End If

            ElseIf ICalText = 2 Then
                If G.JobStartDate.Date = G.JobEndDate.Date Or G.JobStartDate.Date = dtofBx Then
                    temps = " JID:" & G.DID.ToString() & ", AID:" & DID.ToString() & ", " & G.JobStartDate.ToString("hh:mm tt") & ", "
                Else
                    temps = " JID:" & G.DID.ToString() & ", AID:" & DID.ToString() & ", "
                End If
                If bHyperlink Then
                    ' OkForContact starts False and FromLoc empty. Unless GetSrcDest sets
                    ' OkForContact, the link below is a single-address query rather than
                    ' directions.
                    GetSrcDest(OkForContact, FromLoc, E2)
                    If OkForContact Then
                        ' Appending "" turns a Nothing address into an empty string, so
                        ' Uri.EscapeDataString never receives Nothing, which would make it throw.
                        temps = temps & ", <a href='http://maps.google.com/maps?" & _
                                        "saddr=" & Uri.EscapeDataString(FromLoc & "") & _
                                      "&daddr=" & Uri.EscapeDataString(G.CustomerSiteAddress & "") & _
                                     "' target='_Blank'>" & G.SiteName & "</a>"
                    Else
                        temps = temps & ", <a href='http://maps.google.com?" & _
                                    "q=" & Uri.EscapeDataString(G.CustomerSiteAddress & "") & _
                                   "' target='_Blank'>" & G.SiteName & "</a>"

                    End If
                Else
                    temps = temps & G.SiteName
                End If
                CalText = temps

            Else
                CalText = " JID:" & G.DID.ToString() & ", " & G.JobStartDate.ToString("MM/dd/yy hh:mm tt") & "-" & G.JobEndDate.ToString("MM/dd/yy hh:mm tt")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Looks up the address from the caches through Job_ID and the job's Site_ID, without using G.
    ''' It returns "" when either the job or the site is not cached.
    ''' </summary>
    Public ReadOnly Property CustomerSiteAddress() As String
        Get
            If XJobs.oItems.Contains(Job_ID) Then
                Dim J As clsJob = XJobs.oItems(Job_ID)
                If XSites.oItems.Contains(J.Site_ID) Then
                    CustomerSiteAddress = DirectCast(XSites.oItems(J.Site_ID), clsSite).SiteAddress()
                    Exit Property
                End If
            End If
            CustomerSiteAddress = ""
        End Get
    End Property

    Public Overrides Function AddtoDBSql() As String
        ' Booleans are stored as 'Y'/'N' text, and doubles use InvariantCulture so 12.5 is always
        ' written as "12.5", even under a locale that uses a decimal comma. Cmp_ID is written here
        ' so that GetItemsFromDBSql's company filter finds the row.
        AddtoDBSql = "Insert into WS_Assignments (Job_ID,DID,Employee_ID,Pos," _
                                                & "Notified,Confirmed,ReminderSent,Paid," _
                                                & "EmpHrlyRate,HoursWorked,FlatRateFee," _
                                                & "Cmp_ID" _
                                                & ") values " _
                                                & "(" & Job_ID & "," & DID.ToString & "," & Employee_ID & "," & Pos & ",'" _
                                                & IIf(NotfRef, "Y", "N") & "','" & IIf(ConfRef, "Y", "N") & "','" & IIf(RemdRef, "Y", "N") & "','" & IIf(PaidRef, "Y", "N") & "'," _
                                                & EmpHrlyRate.ToString(Globalization.CultureInfo.InvariantCulture) & "," & HoursWorked.ToString(Globalization.CultureInfo.InvariantCulture) & "," & FlatRateFee.ToString(Globalization.CultureInfo.InvariantCulture) & "," _
                                                & Cmp_ID.ToString _
                                                & ")"
    End Function

    Public Overrides Function SavetoDBSql() As String
        ' The update is keyed on Assign_ID alone and leaves DID and Cmp_ID as they were inserted.
        SavetoDBSql = "Update WS_Assignments Set Job_ID=" & Job_ID & ", Employee_ID=" & Employee_ID & ", Pos=" & Pos & ", Notified='" & IIf(Me.NotfRef, "Y", "N") & "', " _
                    & "Confirmed='" & IIf(Me.ConfRef, "Y", "N") & "', " _
                    & "ReminderSent='" & IIf(Me.RemdRef, "Y", "N") & "', " _
                    & "Paid='" & IIf(Me.PaidRef, "Y", "N") & "', " _
                    & "EmpHrlyRate=" & EmpHrlyRate.ToString(Globalization.CultureInfo.InvariantCulture) & ", " _
                    & "HoursWorked=" & HoursWorked.ToString(Globalization.CultureInfo.InvariantCulture) & ", " _
                    & "FlatRateFee=" & FlatRateFee.ToString(Globalization.CultureInfo.InvariantCulture) & " " _
                    & " where " _
                    & "Assign_ID=" & ItemID
    End Function

    ''' <summary>
    ''' When bAsk is False the removal is approved without a prompt. Any exception while showing the
    ''' prompt counts as a refusal.
    ''' </summary>
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim ok As Boolean = True
        Try

            If bAsk Then
                ok = MessageBox.Show("Delete Assignment: " & Text & "?", _
                                    "Delete Assignment?", MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
            Else
                ok = True
            End If

            IsOkToRemoveFromDB = ok
        Catch ex As Exception
            IsOkToRemoveFromDB = False
        End Try
    End Function
    Public Overrides Function RemoveFromDB() As Boolean
        ' NoWrite() is checked before any SQL is built, so a disallowed delete returns False
        ' without touching the database.
        If NoWrite() Then Return False
        Try
            Dim Sql As String
            Sql = "Delete from WS_Assignments where Assign_ID=" & ItemID
            Dbo.GenNonQuerySql(Sql)
            ' Reload flags are set only after the delete command returns without an exception.
            SetReloadFlags("D")
        Catch ex As Exception
            MessageBox.Show("Error deleting Item: " & Text & " ." & vbCrLf & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Public Overrides Function GetFldsFromDBSql() As String
        Dim Fld1 As String, Fld1b As String, Fld2 As String, Fld3 As String

        Fld1 = "Select "
        Fld1b = "Assign_ID, A.DID,A.Job_ID as Job_ID,A.Pos as Pos,A.Employee_ID as Employee_ID," _
                & "A.Notified as Notified,A.Confirmed as Confirmed,A.ReminderSent as ReminderSent,A.Paid as Paid, " _
                & "A.EmpHrlyRate as EmpHrlyRate, A.HoursWorked as HoursWorked, A.FlatRateFee as FlatRateFee "

        Fld2 = "from "
        ' The left join keeps assignments whose job row is missing. It also supplies
        ' J.JobStartDate for the ordering in GetItemsFromDBSql. Callers append where clauses that
        ' rely on the aliases A and J.
        Fld3 = "(WS_Assignments A left join WS_Jobs J on J.Job_ID=A.Job_ID) "

        GetFldsFromDBSql = Fld1 & Fld1b & Fld2 & Fld3
    End Function
    Public Overrides Function GetItemFromDBSql() As String
        GetItemFromDBSql = GetFldsFromDBSql() & " where Assign_ID=" & ItemID
    End Function

    Public Overrides Function GetItemIDFromDBSql() As String
        ' The lookup uses the job/employee pair rather than Assign_ID, so it can run before ItemID
        ' is known. If a pair has several rows, all of their IDs are returned.
        GetItemIDFromDBSql = "Select Assign_ID From WS_Assignments Where Job_ID=" & Job_ID & " and Employee_ID=" & Employee_ID
    End Function

    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints is appended directly after the company filter, so any text it holds must
        ' start with its own " and ".
        GetItemsFromDBSql = GetFldsFromDBSql() & " Where A.Cmp_ID=" & Cmp_ID.ToString & Constraints & " Order by J.JobStartDate, J.Job_ID "
    End Function
    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)
        Try
            ' Every field is reset before reading, so a reused object never keeps values from an
            ' earlier row when a column is NULL.
            ItemID = CInt(Rw("Assign_ID"))
            Job_ID = 0
            Employee_ID = 0
            Pos = 0
            NotfRef = False
            ConfRef = False
            RemdRef = False
            PaidRef = False
            EmpHrlyRate = 0.0#
            HoursWorked = 0.0#
            FlatRateFee = DBPrefs.DefEmpFee
            ItemText = ""
            ' If found, store all data
            If Not IsDBNull(Rw("DID")) Then DID = CInt(Rw("DID"))
            If Not IsDBNull(Rw("Job_ID")) Then
                Job_ID = CInt(Rw("Job_ID"))
                ' G is set only from the job cache. With XJobs loaded after assignments, G is not
                ' set here.
                If XJobs.oItems.Contains(Job_ID) Then
                    G = XJobs.oItems(Job_ID)
                End If
            End If
            If Not IsDBNull(Rw("Employee_ID")) Then Employee_ID = CInt(Rw("Employee_ID"))
            If Not IsDBNull(Rw("Pos")) Then Pos = CInt(Rw("Pos"))
            ' A status flag is True only when CheckL matches the stored text against "Y". A NULL
            ' column leaves the False default.
            If Not IsDBNull(Rw("Notified")) Then NotfRef = CheckL(CStr(Rw("Notified")), "Y")
            If Not IsDBNull(Rw("Confirmed")) Then ConfRef = CheckL(CStr(Rw("Confirmed")), "Y")
            If Not IsDBNull(Rw("ReminderSent")) Then RemdRef = CheckL(CStr(Rw("ReminderSent")), "Y")
            If Not IsDBNull(Rw("Paid")) Then PaidRef = CheckL(CStr(Rw("Paid")), "Y")
            If Not IsDBNull(Rw("EmpHrlyRate")) Then EmpHrlyRate = CDbl(Rw("EmpHrlyRate"))
            If Not IsDBNull(Rw("HoursWorked")) Then HoursWorked = CDbl(Rw("HoursWorked"))
            If Not IsDBNull(Rw("FlatRateFee")) Then FlatRateFee = CDbl(Rw("FlatRateFee"))

        Catch ex As Exception
            ' An error is only reported. The object keeps whatever fields were read before the
            ' failing column.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Public ReadOnly Property RefName() As String
        Get
            ' Employee ID 0 and an ID missing from the XEmployees cache both read as "None".
            If Employee_ID = 0 Then
                RefName = "None"
            ElseIf XEmployees.oItems.Contains(Employee_ID) Then
                E = XEmployees.oItems(Employee_ID)
                RefName = E.Text
            Else
                RefName = "None"
            End If
        End Get
    End Property
    Public ReadOnly Property JobTitle() As String
        Get
            If G Is Nothing Then
                JobTitle = "None"
            ElseIf True Then
                JobTitle = G.Text
            End If
        End Get
    End Property
    Public Overrides Function GetItemTextFromDBSql() As String
        ' The filter matches on company, employee and job together, the same pair used by
        ' GetItemIDFromDBSql.
        GetItemTextFromDBSql = GetFldsFromDBSql() & " Where A.Cmp_ID=" & Cmp_ID.ToString & " and Employee_ID=" & Employee_ID.ToString & " and A.Job_ID=" & Job_ID.ToString
    End Function

    Public Overloads Overrides Sub Show(ByVal AssNum As Integer)

        ' A jobs collection with one entry or fewer is treated as having no jobs, and no dialog is
        ' opened.
        If XJobs.oItems.Count <= 1 Then
            MessageBox.Show("No possible Assignments exist because no Jobs are currently defined.", "No Assignments Exist", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Any earlier dialog is disposed and a new one is built each time, so no state carries
        ' over between openings.
        If frmAss IsNot Nothing Then frmAss.Dispose()
        frmAss = New formAssAddEdit
        frmAss.fMain = frmMain

        ' bLoaded is held False while Setup runs and set True before ShowItem is assigned.
        ' ShowItem therefore receives the requested assignment number only after setup is
        ' finished.
        frmAss.bLoaded = False
        frmAss.WindowState = System.Windows.Forms.FormWindowState.Normal
        frmAss.Setup()
        frmAss.bLoaded = True
        frmAss.ShowItem = AssNum
        frmAss.ShowDialog()
    End Sub


End Class
