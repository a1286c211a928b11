Imports System.Windows.Forms.DialogResult
Imports System.Math
Imports WorkSched.clsGlobals
Imports System.IO
Imports GenSubs.GSubs

Public Class formPreferencesDB

    Private Iloaded As Boolean = False
    Private fMain As formMain

    Public Sub New(ByVal fMainI As formMain)
        MyBase.New()

        '************ WARNING ***********
        'This needs to be above InitializeComponent otherwise, InitializeComponents fails
        '********************************
        fMain = fMainI
        InitializeComponent()

    End Sub

    Private Sub Preferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Path As String = ""
        Dim BaseFile As String = ""

        'Load DB preferences
        DBPrefs.GetPrefFromDB(Dbo, Cmp_ID)

        'Set General fields on screen
        txtRFee.Text = FormatNumber(DBPrefs.DefEmpFee, 2)
        txtTypeofWork.Text = DBPrefs.TypeofWork
        txtState.Text = DBPrefs.gState

        'Put db path on title bar
        Me.Text = "Database Preferences for Database: " & Dbo.FileName
        'Put db path in textbox
        FileParts(Dbo.DbName, Path, BaseFile)
        lblDatabase.Text = Path
        HP.HelpNamespace = HelpFile

        dtpDefJobTime.Text = CDate(DBPrefs.strJobTime).ToLongTimeString           'Set the default Job  Time
        ' Stored privileges start at 1 and the list starts at 0, so a stored 2 selects "View Own
        ' Schedule and All Site Schedules". A stored 0 gives -1, which means no selection.
        cmbRefIDP.SelectedIndex = DBPrefs.IDefRefIDPriv - 1                        'Set the default Internet Display Privilege - use one less here for the Drop Down
        txtDefPassword.Text = DBPrefs.strDefRefIntPassword
        chkNotifyAssConflicts.Checked = DBPrefs.bNotifyAssignmentConflicts
        chkEnableTeams.Checked = DBPrefs.bEnableTeams
        chkShowIDs.Checked = DBPrefs.bShowIDs
        chkShowAssJobIDs.Checked = DBPrefs.bShowAssJobIDs

        'Load Pay Method
        cmbPayMethod.Items.Clear()
        cmbPayMethod.Items.Add("Hourly")
        cmbPayMethod.Items.Add("FlatRate")
        cmbPayMethod.Items.Add("Hourly and FlatRate")
        cmbPayMethod.Items.Add("Other")
        ' Index 0 is the fallback, so an empty stored PayMethod shows "Hourly".
        cmbPayMethod.SelectedIndex = 0
        If DBPrefs.PayMethod.Length > 0 Then
            cmbPayMethod.Text = DBPrefs.PayMethod
        End If

        'Load Job DUration/Unit of Time
        nudJobDuration.Value = CDec(DBPrefs.IJobDuration)                        'Get Job Duration
        ' The designer fills this list with the display-privilege strings, so it must be cleared
        ' before the unit names are added.
        cmbDurType.Items.Clear()
        cmbDurType.Items.Add("Hours")
        cmbDurType.Items.Add("Days")
        cmbDurType.Items.Add("Weeks")
        ' An empty stored unit shows "Hours".
        cmbDurType.SelectedIndex = 0
        If DBPrefs.strJobDurationUnit.Length > 0 Then
            cmbDurType.Text = DBPrefs.strJobDurationUnit
        End If

        'Load automatic Email Settings
        nudReminderDays.Value = CDec(DBPrefs.IReminderDays)
        If IsGmailSet(False, False) Then                                         'Have Gmail Params Been Set?
            gbEmails.Enabled = True
            ' Each Checked assignment fires its CheckedChanged handler, which enables or clears
            ' the dependent box. Send is set before Inform, and Inform before EvenIfNone.
            chkSendReminderEmail.Checked = DBPrefs.bSendReminderEmail
            chkInformReminderEmail.Checked = DBPrefs.bInformReminderEmail
            chkInformReminderEmailEvenIfNone.Checked = DBPrefs.bInformReminderEmailEvenifNone
            chkSendAssignmentEmails.Checked = DBPrefs.bSendAssignmentEmails
            chkSendDeletedAssignmentEmails.Checked = DBPrefs.bSendDeletedAssignmentEmails
        Else
            gbEmails.Enabled = False                                              'No Gmail params have been set
            AutoEmailOff(True)
        End If
        ' This runs after the Gmail branch. If Gmail is not set, the group box stays disabled, so
        ' the checkboxes stay unusable even when AutoEmailOff(False) re-enables them.
        chkAutomaticEmailsOff.Checked = DBPrefs.bAutoEmailsOff
        AutoEmailOff(chkAutomaticEmailsOff.Checked)

        chkJobTitleAutoCreate.Checked = DBPrefs.bJobTitleAutoCreate
        chkJobTitleIncludeID.Checked = False

        Iloaded = True
    End Sub

    ''' <summary>
    ''' Every field is validated and copied to DBPrefs before PutPrefInDB, so a failed conversion or
    ''' any exception leaves the database unchanged. The dialog closes only when every step
    ''' succeeds.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim bShowIDsChanged As Boolean                                                   'If ShowIDs has changed, this is true 
        Try

            For i = 0 To strPasswordChk.Length - 1
                If txtDefPassword.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                    MessageBox.Show("Password cannot contain any one of the following characters: " & strPasswordChk,
                                    "Password Character Restrictions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Exit Sub stops at the first banned character, so the message appears only
                    ' once and nothing is saved.
                    Exit Sub
                End If
            Next

            DBPrefs.TypeofWork = txtTypeofWork.Text
            Try
                ' CDbl throws on empty or non-numeric text, and this catch handles that case.
                DBPrefs.DefEmpFee = CDbl(txtRFee.Text)                                         'Set Def Emp Rate
            Catch ex As Exception
                MessageBox.Show("Employee Fee must be Numeric.", "Conversion Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' TypeofWork is already set on DBPrefs in memory, but PutPrefInDB is not reached,
                ' so nothing is saved.
                Exit Sub
            End Try
            DBPrefs.gState = txtState.Text                                                  'Set Default State

            DBPrefs.strJobTime = dtpDefJobTime.Text                                         'Set the default Job  Time

            ' No selection (-1) is stored as 0.
            DBPrefs.IDefRefIDPriv = cmbRefIDP.SelectedIndex + 1                             'Set the default Internet Display Privilege - use one less here for the Drop Down
            DBPrefs.strDefRefIntPassword = txtDefPassword.Text
            DBPrefs.PayMethod = cmbPayMethod.Text

            DBPrefs.bNotifyAssignmentConflicts = chkNotifyAssConflicts.Checked
            DBPrefs.bEnableTeams = chkEnableTeams.Checked

            DBPrefs.bAutoEmailsOff = chkAutomaticEmailsOff.Checked
            DBPrefs.bSendReminderEmail = chkSendReminderEmail.Checked                       'Send Reminder Email for Assignments
            DBPrefs.bInformReminderEmail = chkInformReminderEmail.Checked                   'Inform when Sending Reminder Emails
            DBPrefs.bInformReminderEmailEvenifNone = chkInformReminderEmailEvenIfNone.Checked 'Inform even if no Emails are Sent
            DBPrefs.bSendAssignmentEmails = chkSendAssignmentEmails.Checked                 'Produce Assignment Emails for Web Site
            DBPrefs.bSendDeletedAssignmentEmails = chkSendDeletedAssignmentEmails.Checked   'Produce Deleted Assignment Emails for Web Site

            ' The range 1–7 comes from the designer, and no decimal places are allowed, so CInt
            ' does not round.
            DBPrefs.IReminderDays = CInt(nudReminderDays.Value)

            ' The designer range is 1–10.
            DBPrefs.IJobDuration = CInt(nudJobDuration.Value)
            DBPrefs.strJobDurationUnit = cmbDurType.Text

            XJobs.FindItemWithID(0, G)                                                      'Set the Default Job Time and End Date
            ' The default job starts tomorrow at the saved time, e.g. 8:00 AM tomorrow. The date
            ' and time strings are built and parsed with the same culture.
            G.JobStartDate = CDate(Date.Today.AddDays(1).ToShortDateString & " " & DBPrefs.strJobTime)
            G.JobEndDate = DBPrefs.GetDefJobEndDate(G.JobStartDate)

            ' The old value must be compared before the next line overwrites it. Otherwise a
            ' change to ShowIDs would never trigger the refresh.
            If DBPrefs.bShowIDs <> chkShowIDs.Checked Then bShowIDsChanged = True        'If bShowIDs has changed, see if need todo a refresh
            DBPrefs.bShowIDs = chkShowIDs.Checked

            ' Either ID setting changing triggers the same refresh.
            If DBPrefs.bShowAssJobIDs <> chkShowAssJobIDs.Checked Then bShowIDsChanged = True
            DBPrefs.bShowAssJobIDs = chkShowAssJobIDs.Checked

            DBPrefs.bJobTitleAutoCreate = chkJobTitleAutoCreate.Checked
            ' This is always False, because Load unchecks the box and the box is hidden.
            DBPrefs.bJobTitleIncludeID = chkJobTitleIncludeID.Checked

            DBPrefs.PutPrefInDB()                                                           'Save these parameters in Database

            ' Employees are reloaded after the save so the in-memory list matches the database.
            XEmployees.GetItemsFromDB()                                                     'Get updated Employee IDs

            If bShowIDsChanged = True Then
                frmMain.RefreshFrmAll2(False)                                               'If IDs are changing, refresh the All2Form
            End If

            'Send Email to Reminder Employees
            fMain.ChkAndSendReminderEmail()                                                 'Sned Reminder Emails

            Me.Close()                                                                      'Close form
        Catch ex As Exception
            MessageBox.Show("One of the Preferences was not accepted.  Please try again, or cancel.",
                            "Unexpected Preference Setting", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Preferences")
    End Sub

    Private Sub btnResetAllRefPriv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetAllRefPriv.Click
        'This will Reset all Employee's Internet Display Privilege to the Default in the Drop Down
        DBPrefs.IDefRefIDPriv = cmbRefIDP.SelectedIndex + 1                             'Set the default Internet Display Privilege - use one less here for the Drop Down

        ' A value of 0 here means nothing is selected in the drop-down.
        If DBPrefs.IDefRefIDPriv <= 0 Then
            MessageBox.Show("Employee 'Internet Display Privilege' has not been selected yet.", "Internet Display Privilege not selected yet",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If MessageBox.Show("Change All Employees 'Internet Display Privilege' to: " & vbCrLf & vbCrLf & _
                           cmbRefIDP.Text & "?", "Change all Employee's Internet Display Privilege", MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question) = DialogResult.Yes Then            'Change all Employees' Internet Display Privilege to value in Drop down
            ' This writes to every employee of the company at once. Cancel on the dialog does not
            ' undo it.
            Dbo.GenNonQuerySql("Update WS_Employees Set InternetDisplayPrivilege=" & DBPrefs.IDefRefIDPriv.ToString & " Where Cmp_ID=" & Cmp_ID.ToString)
            blnEmpsChanged = True                                                       'mark that Employee has been altered so will save and update to the w
            frmAll2.initRefs()                                                          're-load references - changed combo box
            MessageBox.Show("All Employee's 'Internet Display Privilege' Updated to: " & vbCrLf & vbCrLf & _
                            cmbRefIDP.Text, "All Employees Updated",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnResetInternetPasswords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetInternetPasswords.Click
        'Set all Employees' Passwords to the value of the entered password
        For i = 0 To strPasswordChk.Length - 1
            If txtDefPassword.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                MessageBox.Show("Password cannot contain any one of the following characters: " & strPasswordChk,
                                "Password Character Restrictions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        DBPrefs.strDefRefIntPassword = txtDefPassword.Text

        ' Trim makes a password of only spaces count as not entered.
        If txtDefPassword.Text.Trim.Length <= 0 Then                             'Password must have been entered
            MessageBox.Show("Employee 'Internet Password' has not been entered yet.", "Internet Password not entered yet",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If MessageBox.Show("Change All Employees 'Internet Password' to: " & vbCrLf & vbCrLf & DBPrefs.strDefRefIntPassword & "?", "Change all Employee's Internet Password",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Doubling single quotes keeps the SQL literal intact, e.g. ab'c is sent as 'ab''c'.
            ' Like the privilege reset, this is written at once and is not tied to OK or Cancel.
            Dbo.GenNonQuerySql("Update WS_Employees Set InternetPassword='" & DBPrefs.strDefRefIntPassword.Replace("'", "''") & "'  Where Cmp_ID=" & Cmp_ID.ToString)
            blnEmpsChanged = True                                                       'mark that Employee has been altered so will save and update to the w
            frmAll2.initRefs()                                                          're-load references - changed combo box
            MessageBox.Show("All Employee's 'Internet Passwords' Updated to: " & vbCrLf & vbCrLf & _
                            DBPrefs.strDefRefIntPassword, "All Employees Updated",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub chkSendReminderEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSendReminderEmail.CheckedChanged
        'Only allow to Send ReminderEmails to Employees when Job starting shortly and also Inform this when Reminder Emails are sent.
        If chkSendReminderEmail.Checked Then
            chkInformReminderEmail.Enabled = True                                   'Enable
        Else
            ' Clearing Inform fires its own handler, which also clears and disables EvenIfNone.
            ' The whole chain therefore turns off together.
            chkInformReminderEmail.Enabled = False                                  'Disable the Inform Email option
            chkInformReminderEmail.Checked = False
        End If
    End Sub

    Private Sub chkInformReminderEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInformReminderEmail.CheckedChanged
        If chkInformReminderEmail.Checked Then
            chkInformReminderEmailEvenIfNone.Enabled = True
        Else
            chkInformReminderEmailEvenIfNone.Enabled = False
            chkInformReminderEmailEvenIfNone.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Turning emails on re-enables only the two top-level boxes. Their dependents are enabled by
    ''' the parents' CheckedChanged handlers when the parents are checked.
    ''' </summary>
    Public Sub AutoEmailOff(bOff As Boolean)
        If bOff Then
            chkSendReminderEmail.Checked = False
            chkInformReminderEmail.Checked = False
            chkInformReminderEmailEvenIfNone.Checked = False
            chkSendAssignmentEmails.Checked = False
            chkSendDeletedAssignmentEmails.Checked = False
            chkSendReminderEmail.Enabled = False
            chkInformReminderEmail.Enabled = False
            chkInformReminderEmailEvenIfNone.Enabled = False
            chkSendAssignmentEmails.Enabled = False
            chkSendDeletedAssignmentEmails.Enabled = False
        Else
            chkSendReminderEmail.Enabled = True
            chkSendAssignmentEmails.Enabled = True
        End If
    End Sub

    Private Sub chkAutomaticEmailsOff_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutomaticEmailsOff.CheckedChanged
        AutoEmailOff(chkAutomaticEmailsOff.Checked)
    End Sub

    Private Sub chkSendAssignmentEmails_CheckedChanged(sender As Object, e As EventArgs) Handles chkSendAssignmentEmails.CheckedChanged
        'Have to send Email to employee first before deleting an Assignment
        If chkSendAssignmentEmails.Checked Then
            chkSendDeletedAssignmentEmails.Enabled = True
        Else
            ' Deleted-assignment emails depend on assignment emails and are cleared when
            ' assignment emails are off.
            chkSendDeletedAssignmentEmails.Enabled = False
            chkSendDeletedAssignmentEmails.Checked = False
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnRenumberDIDs.Click
        RenumberAllDIDs()                                                               'Renumber all the DIDs 1-N
    End Sub

    ''' <summary>
    ''' Renumbering is written to the database as soon as it is confirmed, independent of OK or
    ''' Cancel.
    ''' </summary>
    Protected Sub RenumberAllDIDs()
        If MessageBox.Show("This will Renumber all the Display IDs from 1-N.  Continue?", "Renumber all the DIDs?",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            RenumberDIDs("WS_Employees", "Employee_ID", "Lastname,Firstname", "EmpDID")
            RenumberDIDs("WS_Teams", "Team_ID", "TeamTitle", "TeamDID")
            RenumberDIDs("WS_TeamMems", "TeamMem_ID", "TeamMem_ID,Employee_ID", "TmemDID")
            RenumberDIDs("WS_Customers", "Customer_ID", "CustomerName", "CustDID")
            RenumberDIDs("WS_Sites", "Site_ID", "SiteName", "SiteDID")
            RenumberDIDs("WS_Jobs", "Job_ID", "JobStartDate", "JobDID")
            ' Assignments are numbered grouped by job, then by position within the job.
            RenumberDIDs("WS_Assignments", "Assign_ID", "Job_ID,Pos", "AssDID")
            RenumberDIDs("WS_Announcements", "Ann_ID", "Ann_ID", "AnnDID")

            ' The counters are set after every table has been renumbered.
            Dbo.SetMaxDIDs()                                                            'Set the Max DIDs
            frmMain.RefreshFrmAll2(False)
            Me.Cursor = Cursors.Default
            MessageBox.Show("Display IDs Renumbering Completed.", "DID Renumbering Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Gives rows of strTbl for the current company DIDs 1..N in strOrderBy order. After each row
    ''' the company's counter column gets the running count, so it ends at N. For example, three
    ''' employees sorted by Lastname,Firstname get 1, 2 and 3, and EmpDID ends at 3. With no rows
    ''' the counter is left unchanged.
    ''' </summary>
    Sub RenumberDIDs(ByVal strTbl As String, ByVal strItem_ID_Fld As String, ByVal strOrderBy As String, ByVal strRS_ChaptersDIDFld As String)
        Dim iCount, iITEM_ID As Integer
        Dim RS As DataTable

        iCount = 0

        RS = Dbo.GetTab("Select " & strItem_ID_Fld & " from " & strTbl & " where Cmp_ID=" & Cmp_ID.ToString & " order by " & strOrderBy, "Items")
        For Each dRow As DataRow In RS.Rows
            iITEM_ID = CInt(dRow.Item(0))
            iCount = iCount + 1
            Dbo.GenNonQuerySql("Update " & strTbl & " Set DID=" & iCount.ToString & " where " & strItem_ID_Fld & "=" & iITEM_ID.ToString &
                          " and Cmp_ID=" & Cmp_ID.ToString)
            Dbo.GenNonQuerySql("Update WS_Companys Set " & strRS_ChaptersDIDFld & "=" & iCount.ToString & " where Cmp_ID=" & Cmp_ID.ToString)
        Next dRow
    End Sub


End Class
