' Sends assignment and reminder emails, opens the calendar view with filters carried over from the
' main form, and routes menu items for schedule export, printing, emailing and database handling
' to other forms. The reminder path runs ChkAndSendReminderEmail, then GetEmailTable for the due
' rows, then SendReminderEmail, which calls EmailEmpJobReminder once per row. EmailEmpJob handles
' the other message types. Both senders build their text through EmailSubject, EmailBody and
' EmailJobDesc, which read the shared fields E and G, so those fields must be set before the
' calls. Each calendar, export and print item sets ICalType before handing off to frmAll2.
Imports System.Data.OleDb
Imports WSCode.WSCodeLib   'References Project "WSCode" 
Imports GenSubs.GenSubsLib 'References Project "Gensubs"
Imports ET.ETLib    'References Project "ET"
Imports Microsoft.Office.Interop
Partial Public Class formMain
    Inherits System.Windows.Forms.Form

#Region " Form Global Variables"

#End Region

#Region "Send Email Procedures"


    ' ****************************************************************************************
    '   EMAIL SUBJECT AND BODY UTILITY PROCEDURES
    ' ****************************************************************************************

#Region "Enhanced Email"
    'Called from TmrReminderEmail_Tick whenever timer activates
    'Called from tsmiEmailReminder_Click so User can send the Email at any time.
    ''' <summary>
    ''' Runs only when the reminder preference is on or bSendReminderEmailForce is set. Any
    ''' exception ends the whole check with one message.
    ''' </summary>
    Sub ChkAndSendReminderEmail()

        ' GetEmailTable replaces this table through its ByRef parameter, so this empty instance
        ' only holds a place.
        Dim tabRefs2Remind As New DataTable
        Try

            'Check if Reminder Email should be send
            If Not (clsGlobals.DBPrefs.bSendReminderEmail) And (Not bSendReminderEmailForce) Then Exit Sub

            ' The wait cursor stays on through the query and every send. SendReminderEmail also
            ' resets it before showing its summary.
            Cursor.Current = Cursors.WaitCursor

            ' The query must run first, because SendReminderEmail works only from the rows it
            ' returns.
            GetEmailTable(tabRefs2Remind)

            SendReminderEmail(tabRefs2Remind)

            Cursor.Current = Cursors.Default

        Catch ex As Exception

            MessageBox.Show("Problem occurred sending Job Reminder Emails: " & ex.Message)

        End Try

    End Sub

    Sub GetEmailTable(ByRef tabRefs2Remind As DataTable)

        ' The SQL is assembled in pieces. The left join to WS_Jobs supplies the start date and
        ' Cmp_ID that the filter tests.
        Dim S1 As String = "Select "
        Dim S2 As String = "A.Assign_ID as Assign_ID,A.Job_ID as Job_ID,A.Employee_ID as Employee_ID, A.Pos as Pos "

        Dim S3 As String = "from "
        Dim S4 As String = "(WS_Assignments A left join WS_Jobs J on J.Job_ID=A.Job_ID)  "

        ' Only rows with Employee_ID above zero whose ReminderSent is null or not 'Y' qualify, so
        ' a row already flagged 'Y' is not returned again on a later tick.
        Dim S5 As String = "Where (A.Employee_ID>0 and (" & Dbo.SqlIsNull("A.ReminderSent") & " or A.ReminderSent<>'Y') "
        ' The window is strictly after now and strictly before now plus IReminderDays. For
        ' example, with IReminderDays = 3, only jobs starting within the next three days are
        ' returned, and jobs that have already started are excluded.
        S5 &= "and J.JobStartDate>" & Dbo.SqlDate(Now) & " "
        S5 &= "and J.JobStartDate<" & Dbo.SqlDate(Now.AddDays(clsGlobals.DBPrefs.IReminderDays)) & ") "
        ' Rows are limited to jobs whose Cmp_ID matches this form's Cmp_ID.
        S5 &= "and J.Cmp_ID = " & Cmp_ID.ToString

        Dim s = S1 & S2 & S3 & S4 & S5

        ' GetTab returns a new table, which reaches the caller through the ByRef parameter.
        tabRefs2Remind = Dbo.GetTab(s, "RefsRemind")

    End Sub
    Sub SendReminderEmail(ByRef tabRefs2Remind As DataTable)

        Dim IAssign_ID As Integer
        Dim IRef_ID As Integer
        Dim IJob_ID As Integer
        Dim IPos As Integer

        ' A one-item list is reused on each row, so the reminder goes through the same list-based
        ' EmailBody path that group messages use.
        Dim EmpsToMail As New ArrayList
        Dim IEmailsCt As Integer = 0
        Dim IEmailsNoAddr As Integer = 0
        Dim IEmailsSentCt As Integer = 0

        'Loop Through each assignment that will start soon to see if Reminder Email has been sent
        For Each R As DataRow In tabRefs2Remind.Rows
            ' IEmailsCt counts every due row, including rows skipped by a failed lookup or a
            ' failed send, so the summary reads as sent out of due.
            IEmailsCt += 1

            'Get information for this Assignment
            IAssign_ID = R("Assign_ID").ToString
            IRef_ID = R("Employee_ID").ToString
            IJob_ID = R("Job_ID").ToString
            IPos = R("Pos").ToString

            'GRead the employee and Job objects
            If (XAsss.FindItemWithID(IAssign_ID, A)) And _
               (XEmployees.FindItemWithID(IRef_ID, E)) And _
               (XJobs.FindItemWithID(IJob_ID, G)) Then

                'Got the Assignment, Employee and Job
                EmpsToMail.Clear()
                ' Reaching here means all three FindItemWithID calls filled the shared A, E and G.
                ' Because And does not short-circuit, every lookup runs even after one fails.
                ' EmailSubject and EmailBody later read E and G, so they need no further setup.
                EmpsToMail.Add(E)

                'Email the Employee 
                If EmailEmpJobReminder(EmpsToMail) Then

                    ' Only a True result changes A, so a failed send leaves A.RemdRef untouched
                    ' and nothing is saved.
                    IEmailsSentCt += 1   'Count successful emails sent

                    'Update Assignment to indicate Reminder Email sent
                    A.RemdRef = True
                    ' The flag is saved before the tables are reloaded. InitTables runs once per
                    ' successful send, not once at the end.
                    A.SavetoDB()

                    'Update the Assignment Table 
                    frmAll2.InitTables()
                End If

            End If

        Next

        Cursor.Current = Cursors.Default

        'Inform user of Emails sent
        If (clsGlobals.DBPrefs.bInformReminderEmail) Or (bSendReminderEmailForce) Then
            ' A forced run always shows a summary, while a timer run shows one only when
            ' bInformReminderEmail is set. The "none sent" message also needs
            ' bInformReminderEmailEvenifNone unless the run is forced.
            If (IEmailsCt > 0) Then
                MessageBox.Show(IEmailsSentCt.ToString & " of " & IEmailsCt.ToString & " Assignment Reminder Emails were sent Successfully.", "Assignment Reminder Emails Sent")
            Else
                If (clsGlobals.DBPrefs.bInformReminderEmailEvenifNone) Or (bSendReminderEmailForce) Then
                    MessageBox.Show("Assignment Reminder Emails were checked.  None were sent.", "Assignment Reminder Emails Checked")
                End If
            End If
        End If

    End Sub

    Function EmailEmpJobReminder(ByRef EmpsToMail As ArrayList) As Boolean

        ' Email is still Nothing if SetupGmailServer fails before creating it, and the Finally
        ' block checks for that. When setup returns True, the code below uses Email without a
        ' check.
        Dim Email As System.Net.Mail.MailMessage = Nothing
        Dim SmtpMail = New System.Net.Mail.SmtpClient()
        Try
            If SetupGmailServer(SmtpMail, Email, False) Then
                If EmpsToMail.Count > 0 Then
                    ' Only the first list item is mailed. It is written into the shared E, which
                    ' EmailBody and EmailJobDesc read.
                    E = EmpsToMail(0)

                    ' An empty address is reported and the function returns its default False, so
                    ' the caller does not mark the assignment.
                    If (E.Email.Length = 0) Then
                        MessageBox.Show("Employee: " & E.Text & " has no Email Address.", "Employee Email Address Missing", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Email.To.Add(E.Email) 'Send Email to Employee
                        ' Type 4 selects the reminder wording in both EmailSubject and EmailBody.
                        Email.Subject = EmailSubject(4)  'Send Reminder Message
                        Email.Body = EmailBody(EmpsToMail, 4)
                        Email.IsBodyHtml = True

                        Try
                            Me.Cursor = Cursors.WaitCursor
                            SmtpMail.Send(Email)
                            Me.Cursor = Cursors.Default
                            Return True

                        Catch ex As Exception
                            Cursor.Current = Cursors.Default
                            Me.Cursor = Cursors.Default
                            ' A send failure is reported through ShowEmailErrorMessage with code 1
                            ' and returns False. The Finally block still disposes the message and
                            ' the client.
                            ShowEmailErrorMessage(1, ex)
                            Return False
                        End Try
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any other exception, such as an invalid address rejected by To.Add, gets a fixed
            ' message without the exception text.
            MessageBox.Show("Email problem", "Problem sending email message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Finally
            ' Finally runs after each Return above, so the message and the client are released on
            ' every path.
            If Email IsNot Nothing Then Email.Dispose()
            SmtpMail.Dispose()
        End Try

    End Function

    Function EmailSubject(ByVal IEmailType As Integer) As String

        ' The subject is the TypeofWork preference, then a fixed phrase for types 1 to 5, then
        ' G.Text. Any other type adds no phrase. For example, TypeofWork "Cleaning", type 4 and
        ' G.Text "Lobby" give "Cleaning Work: Assignment Reminder: Lobby".
        Dim sReturnString As String

        'Set subject for email
        sReturnString = DBPrefs.TypeofWork & " Work: "

        If IEmailType = 1 Then sReturnString &= "New Assignment: "
        If IEmailType = 2 Then sReturnString &= "Change to Assignment: "
        If IEmailType = 3 Then sReturnString &= "Unassigned from Job: "
        If IEmailType = 4 Then sReturnString &= "Assignment Reminder: "
        If IEmailType = 5 Then sReturnString &= "Job Canceled: "

        sReturnString &= G.Text

        Return sReturnString

    End Function
    Function EmailBody(ByVal EmpsToMail As ArrayList, ByVal IEmailType As Integer) As String

        ' With one recipient, the name comes from the shared E rather than from the list, so E
        ' must match the single list item. With more recipients, each list item's Text goes on its
        ' own line.
        Dim sReturnString As String = ""
        Dim sEmp As String = ""
        Dim E1 As clsEmployee


        'Build list of Employees to be informed
        If EmpsToMail.Count = 1 Then
            sReturnString = "Attention: "
            sEmp = E.Text & "<br />"
        Else
            sReturnString = "Attention: <br />"
            For Each E1 In EmpsToMail
                sEmp &= E1.Text & "<br />"
            Next
        End If
        sReturnString &= sEmp & "<br />"

        'Build body for email
        If (IEmailType) = 1 Then
            sReturnString &= "You have been assigned to the following Job: <br /><br />"
            ' The list count and E are passed to EmailJobDesc, which uses them to decide between a
            ' route link and a plain search link.
            sReturnString &= EmailJobDesc(G, EmpsToMail.Count, E)
            sReturnString &= "Please contact your Scheduler if you are unable to work this Assignment. <br /><br />"

        ElseIf (IEmailType = 2) Then
            sReturnString &= "Please note the changes to the following Job: <br /><br />"
            sReturnString &= EmailJobDesc(G, EmpsToMail.Count, E)
            ' Type 2 repeats the recipient names under an Assigned heading after the job details.
            sReturnString &= "Assigned:<br />" & sEmp & "<br />"
            sReturnString &= "Please contact your Scheduler if you are unable to work this Assignment. <br /><br />"

        ElseIf (IEmailType = 3) Then
            sReturnString &= "You have been Unassigned from the following Job: <br /><br />"
            sReturnString &= EmailJobDesc(G, EmpsToMail.Count, E)

        ElseIf (IEmailType = 4) Then
            sReturnString &= "This is a reminder.  You are assigned to Job: <br /><br />"
            sReturnString &= EmailJobDesc(G, EmpsToMail.Count, E)
            sReturnString &= "Please contact your Scheduler if you have any questions.<br /><br />"

        ElseIf (IEmailType = 5) Then
            sReturnString &= "The following Job has been Canceled:<br /><br />"
            sReturnString &= EmailJobDesc(G, EmpsToMail.Count, E)
        End If

        'Add generated-by note
        sReturnString &= "(NOTE: This message was automatically generated by " & _
                                   "<a href='http://www.softwarevendor.example/Work_Scheduler.aspx'>Work Scheduler</a>) "

        Return sReturnString

    End Function
    Function EmailJobDesc(ByVal G As clsJob, ByVal NEmps As Integer, ByRef E As clsEmployee) As String

        Dim sAddress As String

        'Only put in start address if only 1 employee assigned and <start> address is known

        Dim bGotAddress As Boolean = True
        ' A route link needs exactly one recipient and an E with a non-zero ID and a non-blank
        ' StreetAddr. For example, two recipients, or one whose StreetAddr is all spaces, fall
        ' back to the plain search link.
        If NEmps > 1 Then bGotAddress = False
        If IsNothing(E) Then
            bGotAddress = False
        Else
            If (E.ID = 0) Or (E.StreetAddr.Trim.Length = 0) Then bGotAddress = False
        End If

        If bGotAddress Then
            ' Both addresses are URL-encoded for the Google Maps query string, while the link text
            ' shows CustomerSiteAddress as is. The start point uses E.Address, not the StreetAddr
            ' value that was tested.
            sAddress = ("<b><a href='http://maps.google.com/maps?" & _
                                   "saddr=" & System.Net.WebUtility.UrlEncode(E.Address) & "&" & _
                                   "daddr=" & System.Net.WebUtility.UrlEncode(G.CustomerSiteAddress) & "' target='_Blank'>" & _
                                   G.CustomerSiteAddress & _
                                   "</a></b><br /><br />")
        Else
            sAddress = ("<b><a href='http://maps.google.com?q=" & System.Net.WebUtility.UrlEncode(G.CustomerSiteAddress) & "' " & _
                        "target='_Blank'>" & G.CustomerSiteAddress & _
                        "</a></b><br /><br />")
        End If

        ' Dates and times use the short formats of the current culture.
        Return ("Job Title: <b>" & G.Text & _
                "</b><br />" & _
                "Job Site: <b>" & G.CustomerSite & _
                "</b><br />" & _
                "Job Site Address: " & sAddress & _
                "Job Start Date: <b>" & G.JobStartDate.ToShortDateString & _
                "</b><br />" & _
                "Job Start Time: <b>" & G.JobStartDate.ToShortTimeString & _
                "</b><br />" & _
                "Job End Date: <b>" & G.JobEndDate.ToShortDateString & _
                "</b><br />" & _
                "Job End Time: <b>" & G.JobEndDate.ToShortTimeString & "</b><br /><br />")

    End Function
    Function EmailEmpJob(ByRef EmpsToMail As ArrayList, ByVal Gin As clsJob, ByVal IEmailType As Integer) As Boolean

        Dim SmtpMail = New System.Net.Mail.SmtpClient()
        Dim ICt As Integer = 0
        Dim SAddress As String = ""

        Dim Email As System.Net.Mail.MailMessage = Nothing

        Try
            ' G is overwritten with Gin first, so EmailSubject and EmailBody describe the job
            ' passed in.
            G = Gin
            ' And evaluates both sides, so SetupGmailServer runs even when the list is empty.
            If SetupGmailServer(SmtpMail, Email, False) And (EmpsToMail.Count > 0) Then

                Me.Cursor = Cursors.WaitCursor

                'loop through employees and send Change in Assignment message
                For Each E In EmpsToMail
                    ' The loop variable is the shared E, so after the loop E holds the last list
                    ' item. EmailBody uses that item when the list has a single entry.
                    If (E.Email.Length > 0) Then
                        Email.To.Add(E.Email)
                        ICt += 1
                        ' SAddress is the confirmation text. A single recipient gets the name and
                        ' address on two lines, and several recipients get one "name (address)"
                        ' line each.
                        If (EmpsToMail.Count = 1) Then
                            SAddress = E.Text & vbCrLf & _
                                    "Email Address: " & E.Email
                        Else
                            SAddress &= E.Text & " (" & E.Email & ")" & vbCrLf
                        End If
                    End If
                Next

                ' Employees without an address are left out of To and SAddress but are still named
                ' in EmailBody. If none had an address, nothing is sent.
                If ICt > 0 Then
                    Email.Subject = EmailSubject(IEmailType)
                    Email.Body = EmailBody(EmpsToMail, IEmailType)
                    Email.IsBodyHtml = True

                    Try
                        Me.Cursor = Cursors.WaitCursor
                        SmtpMail.Send(Email)
                        Me.Cursor = Cursors.Default
                        ' The confirmation lists only the recipients actually added to the
                        ' message.
                        MessageBox.Show("Mail sent to: " & vbCrLf & vbCrLf & _
                                              SAddress, "Mail Sent", _
                                              MessageBoxButtons.OK, _
                                              MessageBoxIcon.Information)
                        Return True

                    Catch ex As Exception
                        Cursor.Current = Cursors.Default
                        Me.Cursor = Cursors.Default
                        ShowEmailErrorMessage(1, ex)
                        Return False
                    End Try

                Else
                    Me.Cursor = Cursors.Default
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Email problem", _
                              "Problem sending email message", _
                              MessageBoxButtons.OK, _
                              MessageBoxIcon.Information)

        End Try
        ' This is reached when setup fails, the list is empty, nobody has an address, or the outer
        ' handler caught an exception.
        Return False
    End Function

#End Region 'enhanced email

#End Region

#Region "Calendar"

    Private Sub tsbCalendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCalendar.Click
        ShowCalendar()
    End Sub
    Private Sub tsmiCalendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCalendar.Click
        ShowCalendar()
    End Sub
    Sub ShowCalendar()

        Dim sRef As String = ""
        Dim sSite As String = ""
        Dim iD As Integer

        ' bShowCal is cleared before DrawCalendar and set again just before ShowCalHtml, so the
        ' combo changes below happen while it is off.
        Cal.bShowCal = False
        Cal.DrawCalendar()

        'copy from one or the other
        Select Case frmAll2.TC.SelectedTab.Text
            ' Each tab supplies an employee name in sRef, a site name in sSite, or neither, taken
            ' from its filter combo or its selected grid row. The value "ALL" in any case means no
            ' filter.
            Case "Employees"
                If frmAll2.cmbRefRefs.Text.ToUpper = "ALL" Then
                    ' With the employee filter on ALL, the selected row's ID is looked up instead,
                    ' which overwrites the shared E.
                    frmAll2.GetIDNo(frmAll2.DGRefs, iD)
                    If XEmployees.FindItemWithID(iD, E) Then sRef = E.Text
                Else
                    sRef = frmAll2.cmbRefRefs.Text
                End If
            Case "Sites"
                frmAll2.GetIDNo(frmAll2.DGSites, iD)
                ' A successful lookup overwrites the shared S.
                If XSites.FindItemWithID(iD, S) Then sSite = S.Text
            Case "Customers"
                sRef = ""
                sSite = ""
            Case "Jobs"
                If Not (frmAll2.cmbSiteName.Text.ToUpper = "ALL") Then sSite = frmAll2.cmbSiteName.Text
            Case "Assignments"
                If Not (frmAll2.cmbRefAsss.Text.ToUpper = "ALL") Then sRef = frmAll2.cmbRefAsss.Text
                If Not frmAll2.cmbSiteAsss.Text.ToUpper = "ALL" Then sSite = frmAll2.cmbSiteAsss.Text
            ' On any other tab, the first combo not set to ALL wins, in the order assignment
            ' employee, job site, then assignment site.
            Case Else
                If Not (frmAll2.cmbRefAsss.Text.ToUpper = "ALL") Then
                    sRef = frmAll2.cmbRefAsss.Text
                ElseIf Not (frmAll2.cmbSiteName.Text.ToUpper = "ALL") Then
                    sSite = frmAll2.cmbSiteName.Text
                ElseIf Not (frmAll2.cmbSiteAsss.Text.ToUpper = "ALL") Then
                    sSite = frmAll2.cmbSiteAsss.Text
                End If
        End Select

        'Try and use the combo values from the calgen screen if the selected value is contained in the input list
        If (sRef <> "") And (Cal.fCal.cmbRefAsss.Items.Contains(sRef)) And
           (sSite <> "") And (Cal.fCal.cmbSiteAsss.Items.Contains(sSite)) Then
            ' A name is applied only if the calendar's combo contains it. When only one is valid,
            ' the other combo resets to its first entry. For example, a site from the Sites tab
            ' with no employee sets the employee combo to index 0.
            Cal.fCal.cmbRefAsss.Text = sRef
            Cal.fCal.cmbSiteAsss.Text = sSite

        ElseIf (sRef <> "") And (Cal.fCal.cmbRefAsss.Items.Contains(sRef)) Then
            If Cal.fCal.cmbSiteAsss.Items.Count > 0 Then Cal.fCal.cmbSiteAsss.SelectedIndex = 0
            Cal.fCal.cmbRefAsss.Text = sRef

        ElseIf (sSite <> "") And (Cal.fCal.cmbSiteAsss.Items.Contains(sSite)) Then
            If Cal.fCal.cmbRefAsss.Items.Count > 0 Then Cal.fCal.cmbRefAsss.SelectedIndex = 0
            Cal.fCal.cmbSiteAsss.Text = sSite

        Else
            'Otherwise select the first entries
            If Cal.fCal.cmbRefAsss.Items.Count > 0 Then Cal.fCal.cmbRefAsss.SelectedIndex = 0
            If Cal.fCal.cmbSiteAsss.Items.Count > 0 Then Cal.fCal.cmbSiteAsss.SelectedIndex = 0
        End If

        ' ShowCalHtml runs only after both combos are settled.
        Cal.bShowCal = True
        Cal.ShowCalHtml()

    End Sub

#End Region

#Region "Create Import from Excel"


    'Called from a splitbutton 
    Private Sub tsmiTeamCalendarFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSiteSchedulesCal.Click
        Try

            'Type of file export desired: 1=Reference 2=Site 3=Job 4=assignment 5=Customer
            ICalType = 2

            ' ICalType is shared state, so each handler sets it just before handing off to
            ' frmAll2.
            frmAll2.ExportSiteScheds("Calendar")

        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Team Schedules to Calendar Files." & _
                            vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", _
                                                          MessageBoxButtons.OK, _
                                                          MessageBoxIcon.Information)
        End Try

    End Sub

    'Called from a splitbutton 
    Private Sub tsmiRefCalendarFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmpSchedulesCal.Click

        Try

            'Type of file export desired: 1=Reference 2=Site 3=Job 4=assignment 5=Customer
            ICalType = 1

            frmAll2.ExportRefScheds("Calendar")

        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Ref Schedules to Calendar Files." & _
                            vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", _
                                                          MessageBoxButtons.OK, _
                                                          MessageBoxIcon.Information)
        End Try

    End Sub

#End Region


    Private Sub tsmiEmailRefsCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailEmpsCal.Click

        Try

            'Type of file export desired: 1=Reference 2=Site 3=Job 4=assignment 5=Customer
            ICalType = 1

            ' When IsGmailSet returns False, the email step is skipped and this handler shows no
            ' further message.
            If IsGmailSet(True, True) Then
                frmAll2.EmailRefScheds("Calendar")
            End If

        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Ref Schedules." & _
                            vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", _
                                                          MessageBoxButtons.OK, _
                                                          MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiPrintRefsCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrintEmpsCal.Click
        ' Unlike the export and email items, the print items have no exception handler here, so
        ' errors from frmAll2 propagate.
        ICalType = 1
        frmAll2.PrintRefScheds("Calendar")
    End Sub

    Private Sub tsmiPrintTeamCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrintSiteCal.Click
        ICalType = 2
        frmAll2.PrintSiteScheds("Calendar")
    End Sub

    Private Sub tsmiEmailTeamsCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailSitesCal.Click
        Try

            'Type of file export desired: 1=Reference 2=Site 3=Job 4=assignment 5=Customer
            ICalType = 2
            If IsGmailSet(True, True) Then
                frmAll2.EmailSiteScheds("Calendar")
            End If

        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Team Schedules." & _
                            vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", _
                                                          MessageBoxButtons.OK, _
                                                          MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub tsmiGroupEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiGroupEmail.Click
        Dim fEmail As New formEmail
        fEmail.ShowDialog()
    End Sub

#Region "Open / Close Database"

    Private Sub tsmiOpenExistingSSDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOpenExistingSSDatabase.Click
        SSLogin(True)
    End Sub
    Sub SSLogin(bShowStats As Boolean)

        Dim fsslog As formSSLogin

        ' The current database is held first so it can be reopened if the new one fails to open.
        HoldPreviousDB()

        fsslog = New formSSLogin
        fsslog.Db = clsGlobals.Dbo

        ' Cancelling the dialog leaves the current database open and unchanged.
        If fsslog.ShowDialog = DialogResult.OK Then

            'New Database constants
            Dbo.CloseDB()

            ' The connection is closed and switched to SQL Server mode before OpenDatabase runs.
            Dbo.bIsDbSqlServer = True

            If OpenDatabase(bShowStats) Then

                'Update the form with the data just opened
                frmAll2.InitAllTables()

                frmAll2.Show() ' New companies updates db segment so show after everything complete

            Else
                'If new database successfully opened, close out previous database
                'otherwise if not successfully open, reopen previous 
                If DboHold.bDBOpen Then
                    ' The previous database is reopened only if it was open when HoldPreviousDB
                    ' held it.
                    Dbo.CloseDB()
                    ReOpenPreviousDB()
                End If
            End If

        End If

    End Sub

#End Region

    Private Sub TmrReminderEmail_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrReminderEmail.Tick
        ' Each tick sets the interval to one hour, so the timer's starting interval governs only
        ' the first tick. Turning the preference off disables the timer, though this tick still
        ' runs the check.
        TmrReminderEmail.Interval = 1 * 60 * 60 * 1000  'Every hour
        TmrReminderEmail.Enabled = clsGlobals.DBPrefs.bSendReminderEmail
        ChkAndSendReminderEmail()
    End Sub

    Private Sub tsmiCompanies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCompanies.Click

        Dim fcmp As New formCompanys(clsGlobals.frmMain)
        Dim result As DialogResult = fcmp.ShowDialog()

    End Sub

    Private Sub tsmiCreateNewSSDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCreateNewSSDatabase.Click
        CreateNewDatabaseMain(True)
    End Sub

    Private Sub tsmiImportCompanyAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportCompanyAccess.Click
        Import_Company(False)
    End Sub
    Private Sub tsmiImportCompanySS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportCompanySS.Click
        Import_Company(True)
    End Sub

End Class
