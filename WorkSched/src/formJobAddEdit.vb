' Adds and edits scheduled jobs. It loads the job picked in cmbItems into the controls, lets the
' user choose a site, team, dates and assigned employees, and writes changes back through the
' XJobs, XAsss and XEmployees caches and the database. Button and combo events run ChgItem to
' detect edits, then AskSave, which calls ChkSave to validate and SaveItem to update the job,
' reconcile assignments through SaveEmps and optionally email employees. EmpsAssigned and
' Assignments are shared state, rebuilt from the list box by GetEmpsAssignedFromScreen and from
' the job by CopyAssignments. The flags bLoaded, bJobLoaded and bRefsLoaded keep change handlers
' from resetting titles, reloading teams or prompting while controls are filled in code.
Imports DGrid = System.Windows.Forms.DataGridView
Imports DGRow = System.Windows.Forms.DataGridViewRow
Imports DGCell = System.Windows.Forms.DataGridViewCell

Imports msExcel = Microsoft.Office.Interop.Excel
Imports xlConst = Microsoft.Office.Interop.Excel.Constants
Imports xlCalcM = Microsoft.Office.Interop.Excel.XlCalculation
Imports Microsoft.VisualBasic.Collection

Imports GenSubs.GSubs

''' <summary>
''' Implements the shared add/edit form contract (Setup, LoadItem, ChkSave, SaveItem, AskSave and
''' the navigation members), so callers drive it like the other item forms.
''' </summary>
Public Class formJobAddEdit
    Inherits System.Windows.Forms.Form
    Implements BaseItemAddEditForm

    Public fMain As formMain
    ''' <summary>
    ''' G is the working job and is reused as a loop variable by LoadItems, so it matches curItem
    ''' only after LoadItem, ChgItem or SaveItem assign it; curItem is the job shown on screen.
    ''' </summary>
    Dim G, curItem As clsJob        'Group object

    Dim bAskSave As Boolean
    ''' <summary>
    ''' bLoaded is False only while JobAddEdit_Load sets the preference checkboxes; bJobLoaded is
    ''' False for the whole of each LoadItem call.
    ''' </summary>
    Public bLoaded As Boolean = False, bJobLoaded As Boolean = False  'Used to ensure that all objects are initialized before the value-changed event can be triggered.
    ''' <summary>
    ''' bDateTimeChanged is set only by ChkTimeChange, cleared by LoadItem, and read by
    ''' SaveEmpsAssigned when rewriting hours for multi-day jobs; bExit is cleared by AskSave before
    ''' validation and set again after a successful save.
    ''' </summary>
    Public bDateTimeChanged As Boolean = False, bExit As Boolean = True    'True if We saved a change to Existing item, which has changed Date/Time.
    Dim LastCount, J As Integer
    Dim cmb, cmb2 As ComboBox
    Dim dtJobStartDateTime, dtJobEndDateTime As DateTime
    Dim bMailAll As Boolean
    ''' <summary>
    ''' Assignments maps assignment ItemID to clsAss for the current job, while EmpsAssigned holds
    ''' clsEmployee objects in list box order; both are cleared and rebuilt rather than patched.
    ''' </summary>
    Dim Assignments As New Hashtable
    Dim EmpsAssigned As New ArrayList
    ''' <summary>
    ''' Employee rows offered by the selection dialog: either every employee of the company or only
    ''' those free during the job's time range.
    ''' </summary>
    Dim tblEmpsToSelect As New DataTable
    Dim FlatRateFee As Double
    Dim Site_ID As Integer
    Dim MenuType As String = "Jobs"
    ''' <summary>
    ''' bRefsLoaded is False while the assigned list is being rebuilt, which blocks
    ''' cmbTeam_SelectedIndexChanged; bChkAvailableCancel is set by IsEmpAvailable when the user
    ''' answers Cancel.
    ''' </summary>
    Dim bRefsLoaded As Boolean = False, bChkAvailableCancel As Boolean = False
    ''' <summary>
    ''' Filled by SaveItem and EmailEmps before each call to fMain.EmailEmpJob; btnEMR_Click
    ''' declares its own local list of the same name.
    ''' </summary>
    Public EmpsToMail As New System.Collections.ArrayList
    ''' <summary>
    ''' Makes the reminder-email check run once per form instance, since a close that
    ''' JobAddEdit_Closing cancels lets FormClosing fire again on the next close.
    ''' </summary>
    Dim bREChecked As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Position()

    End Sub

    Private Sub formJobAddEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not (bREChecked) Then frmMain.ChkAndSendReminderEmail()
        bREChecked = True
    End Sub

    ''' <summary>
    ''' bLoaded stays False while the preference checkboxes are set, so their CheckedChanged
    ''' handlers do not call ResetTitle before any job is loaded.
    ''' </summary>
    Private Sub JobAddEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bLoaded = False
        chkAutoCreateTitle.Checked = DBPrefs.bJobTitleAutoCreate
        chkIncludeID.Checked = DBPrefs.bJobTitleIncludeID
        chkNotifyConflicts.Checked = DBPrefs.bNotifyAssignmentConflicts
        chkSendAssignmentEmails.Checked = DBPrefs.bSendAssignmentEmails
        cmbTeam.Enabled = DBPrefs.bEnableTeams
        bLoaded = True
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        AskSave(False)
    End Sub

    Private Sub cmbItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        LoadItem(cmbItems.SelectedItem)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub

    Private Sub JobAddEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Position()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub

    ''' <summary>
    ''' Looks the chosen site up by display text, stores its ID and shows its customer. Setting
    ''' cmbCustomer.Text can raise cmbCustomer_SelectedIndexChanged, which rebuilds the site list
    ''' but keeps the current site text selected.
    ''' </summary>
    Private Sub cmbCustomerSite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCustomerSite.SelectedIndexChanged
        Dim bFoundSite As Boolean = False

        If bJobLoaded Then
            For Each D2 As DictionaryEntry In XSites.oItems
                S = D2.Value
                If S.Text = cmbCustomerSite.Text Then
                    bFoundSite = True
                    Site_ID = S.ItemID
                    C = XCustomers.oItems(S.CustomerID)
                    cmbCustomer.Text = C.Text
                    Exit For
                End If
            Next
            If bFoundSite Then
                If chkAutoCreateTitle.Checked And bLoaded Then ResetTitle()
                ' Joins the date part of the date picker with the time of day of the time picker:
                ' a date picker on day D and a time picker at 14:30 give D at 14:30.
                dtJobStartDateTime = dtpJobStartDate.Value.Date.Add(dtpJobStartTime.Value - dtpJobStartTime.Value.Date)
            End If
        End If

    End Sub

    Private Sub cmbVisitingSite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bFoundVSite As Boolean = False

        If bJobLoaded Then

            If bFoundVSite Then
                dtJobStartDateTime = dtpJobStartDate.Value.Date.Add(dtpJobStartTime.Value - dtpJobStartTime.Value.Date)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Hides the form first; when the application is not shutting down and the form is not modal,
    ''' the close is cancelled, so the same hidden instance can be shown again.
    ''' </summary>
    Private Sub JobAddEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Me.Hide()
        If Not gClosing And Not Modal Then e.Cancel = True


    End Sub

    ''' <summary>
    ''' Replaces the assigned list with the selected team's members. Names that are blank after
    ''' trimming are skipped. With conflict notification on, each member must pass IsEmpAvailable; a
    ''' Cancel answer exits and leaves only the members added so far.
    ''' </summary>
    Private Sub cmbTeam_SelectedIndexChanged(ByVal sender As System.Object, ByVal ev As System.EventArgs) Handles cmbTeam.SelectedIndexChanged
        Dim bAvail As Boolean = False

        If bLoaded And bJobLoaded And bRefsLoaded Then
            dtJobStartDateTime = dtpJobStartDate.Value.Date.Add(dtpJobStartTime.Value - dtpJobStartTime.Value.Date)
            dtJobEndDateTime = dtpJobEndDate.Value.Date.Add(dtpJobEndTime.Value - dtpJobEndTime.Value.Date)
            If IsDate(dtJobStartDateTime) And IsDate(dtJobEndDateTime) Then
                lbEmpAssigned.Items.Clear()

                XTeams.FindItemWithText(cmbTeam.Text, T)
                For Each E In T.Members
                    If Len(Trim(E.Text)) > 0 Then
                        bAvail = True
                        If chkNotifyConflicts.Checked Then
                            bAvail = IsEmpAvailable(E, dtJobStartDateTime, dtJobEndDateTime, chkNotifyConflicts.Checked, Msg)
                            If bChkAvailableCancel Then Exit Sub    'User Cancelled from Selecting Available of Unavailable Employee
                        End If
                        If bAvail Then lbEmpAssigned.Items.Add(E.Text)
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only acts after form load. The start date and time pickers mirror each other's full value,
    ''' so setting one raises the other's handler, which writes the same value back.
    ''' </summary>
    Private Sub dteJobDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpJobStartDate.ValueChanged
        If bLoaded Then

            dtpJobStartTime.Value = dtpJobStartDate.Value
            dtJobStartDateTime = dtpJobStartDate.Value
            ' Keeps the end from falling before the start.
            If dtpJobStartDate.Value > dtpJobEndDate.Value Then dtpJobEndDate.Value = dtpJobStartDate.Value
            ' A date change means assignment hours are recomputed on the next save.
            chkOverWriteHoursWorked.Checked = True
            If chkAutoCreateTitle.Checked And bLoaded And bJobLoaded Then ResetTitle()
            ' LoadEmps2Assign_All unchecks chkAvailRefs, so a date change while showing only
            ' available employees switches the list back to all employees.
            If chkAvailRefs.Checked Then
                LoadEmps2Assign_All()
            End If
        End If
    End Sub


    Private Sub JobAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        bExit = True
        ' bExit stays True unless AskSave reaches validation and fails, so the form still closes
        ' when there were no changes or the user declined to save.
        If ChgItem() Then AskSave(True)
        ' Closed, not only hidden: Mono gives back the windows a modal dialog disabled when it closes.
        If bExit Then Me.Close()
    End Sub

    ''' <summary>
    ''' Offers to save pending edits before the user can pick another job from the list.
    ''' </summary>
    Private Sub cmbItems_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.DropDown
        If ChgItem() Then AskSave(True)
    End Sub

    Private Sub cmbCustomer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCustomer.SelectedIndexChanged
        ' Index 0 is the "All" entry, which shows every site.
        LoadSiteSubSet(cmbCustomer.SelectedIndex)
    End Sub

    Private Sub dtpJobTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpJobStartTime.ValueChanged
        If bLoaded Then

            ' Mirrors the full time picker value into the date picker so the two stay identical.
            dtpJobStartDate.Value = dtpJobStartTime.Value
            dtJobStartDateTime = dtpJobStartTime.Value
            chkOverWriteHoursWorked.Checked = True
            If chkAvailRefs.Checked Then
                LoadEmps2Assign_All()
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Opens the help file's keyword index at the "Jobs" entry.
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Jobs")
    End Sub

    ''' <summary>
    ''' Mails every assigned employee. The first loop only counts names that resolve to an employee
    ''' with an address, to decide whether to continue. The second loop collects recipients through
    ''' GetEmpToMail, where a missing address can stop the whole send. The job goes to
    ''' formEmpJobEmail, and chkNAll then reflects whether mail was sent.
    ''' </summary>
    Private Sub btnEMR_Click(ByVal sender As System.Object, ByVal ev As System.EventArgs) Handles btnEMAll.Click
        Dim EmpName As String = ""
        Dim EmpsToMail As New Collection
        Dim bSend As Boolean = True                 'This is the signal to stop sending emails, if an employee has no email address.
        Dim iEmpsWithEmailAddr As Integer = 0

        ' Sending requires a sender address in program preferences.
        If Pref.AssignersGmailAddr.Length = 0 Then
            MessageBox.Show("Program Preferences has no Gmail Address specified, this is needed to send the email thru Gmail.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        bMailAll = True

        EmpsToMail.Clear()
        For I As Integer = 0 To lbEmpAssigned.Items.Count - 1
            EmpName = lbEmpAssigned.Items(I).ToString
            If XEmployees.FindItemWithText(EmpName, E) And E.Email.Length > 0 Then iEmpsWithEmailAddr += 1
        Next

        If lbEmpAssigned.Items.Count = 0 Then
            MessageBox.Show("No Employees are assigned for this Job.", "Employees Not Assigned", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bSend = False
        ElseIf iEmpsWithEmailAddr = 0 Then
            MessageBox.Show("No Employees have Email Addresses.", "No Employees have Email Addresses.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bSend = False
        Else
            ' Runs from 1 because GetEmpToMail subtracts 1 to index the list box.
            For I As Integer = 1 To lbEmpAssigned.Items.Count
                If GetEmpToMail(I, E, bSend) Then EmpsToMail.Add(E)
                If Not bSend Then Exit For
            Next
        End If
        ' Nothing is sent when every candidate was skipped.
        If EmpsToMail.Count = 0 Then bSend = False

        If bSend Then
            Dim FEmpJobEmail As New formEmpJobEmail
            FEmpJobEmail.EmpsToMail = EmpsToMail
            FEmpJobEmail.G = curItem
            FEmpJobEmail.ShowDialog()
            chkNAll.Checked = FEmpJobEmail.bMailSent
        End If


    End Sub


#Region " Display Functions "

    ''' <summary>
    ''' LoadItems selects a job first, and that selection loads it through
    ''' cmbItems_SelectedIndexChanged; the customer, site, status, team and employee lists are
    ''' filled afterwards.
    ''' </summary>
    Sub Setup() Implements BaseItemAddEditForm.Setup

        LoadItems()

        LoadCustomers()

        'Other Initialization
        LoadOtherControls()

        Position()

        ' Both date pickers use the display format from program preferences.
        dtpJobStartDate.CustomFormat = Pref.Display_mmddyy
        dtpJobEndDate.CustomFormat = Pref.Display_mmddyy

        HP.HelpNamespace = HelpFile

    End Sub

    ''' <summary>
    ''' Validates the screen and returns True when the job can be saved, appending reasons to Msg.
    ''' It also sets the title, Site_ID, dtJobStartDateTime, dtJobEndDateTime, bDateTimeChanged,
    ''' EmpsAssigned and FlatRateFee, and SaveItem depends on all of them, so it must run first.
    ''' </summary>
    Function ChkSave(ByRef Msg As String) As Boolean Implements BaseItemAddEditForm.ChkSave
        Dim bOk As Boolean = True, E As clsEmployee = Nothing, EmpText As String
        Msg = ""

        Dim T As String = txtJobTitle.Text
        If T.Trim.Length = 0 Or T.ToLower = "(new)" Then
            ResetTitle()
            T = txtJobTitle.Text
        End If

        ' The title must be unique; curItem is passed so the job's own current title does not
        ' count against it.
        If Not XJobs.IsJobTitleUnique(T, curItem) Then
            Msg &= "'" & T & "' already Exists." & vbCrLf
            bOk = False
        End If

        ' Finds the site by its display text; if nothing matches, the previous Site_ID is kept.
        For Each D2 As DictionaryEntry In XSites.oItems
            S = D2.Value
            If S.Text = cmbCustomerSite.Text Then Site_ID = S.ItemID
        Next
        dtJobStartDateTime = dtpJobStartDate.Value.Date.Add(dtpJobStartTime.Value - dtpJobStartTime.Value.Date)
        dtJobEndDateTime = dtpJobEndDate.Value.Date.Add(dtpJobEndTime.Value - dtpJobEndTime.Value.Date)

        ChkTimeChange()
        ' An end before the start is clamped to the start: 10:00 to 09:00 on the same day becomes
        ' a zero-length job at 10:00.
        If dtJobStartDateTime > dtJobEndDateTime Then dtJobEndDateTime = dtJobStartDateTime

        If cmbCustomerSite.Text = "None" Then
            Msg &= "Site is not assigned yet." & vbCrLf
            bOk = False
            cmbCustomerSite.Focus()
        End If

        GetEmpsAssignedFromScreen()
        If bOk And lbEmpAssigned.Items.Count = 0 Then
            ' Answering No clears Msg, so AskSave refuses the save without showing a second
            ' message.
            If MessageBox.Show("No Employees are Assigned to this Job.  Is that Ok?", "No Employees Assigned", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Msg = ""
                bOk = False
            End If
        End If

        ' Checks every listed employee against unavailable days and other jobs. Answering No to
        ' keep a conflicting employee refuses the save without removing that employee; Cancel
        ' aborts validation at once.
        For i = lbEmpAssigned.Items.Count To 1 Step -1
            EmpText = lbEmpAssigned.Items(i - 1).ToString
            XEmployees.FindItemWithText(EmpText, E)
            If IsDate(dtJobStartDateTime) And IsDate(dtJobEndDateTime) And chkNotifyConflicts.Checked Then
                If Not IsEmpAvailable(E, dtJobStartDateTime, dtJobEndDateTime, chkNotifyConflicts.Checked, Msg) Then bOk = False
                If bChkAvailableCancel Then Return False
            End If

        Next

        ' The fee field is enabled only when every assignment shares one flat fee, so it is read
        ' only in that case.
        If nudFlatRateFee.Enabled Then
            If IsNumeric(nudFlatRateFee.Text) Then
                FlatRateFee = CDbl(nudFlatRateFee.Text)
            Else
                Msg &= "Employee Default Flat Rate Fee is not numeric."
                bOk = False
            End If
        End If

        Return bOk

    End Function

    ''' <summary>
    ''' Writes the validated screen into the job. cmdSave.Text decides between updating an existing
    ''' job ("Save") and adding a new one ("Add"). Assignments are reconciled by SaveEmps, employees
    ''' may be emailed, and the item list is reloaded.
    ''' </summary>
    Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        Dim bSendUpdateEmail As Boolean = False, bSendEmails As Boolean = False
        Dim SelectColl As New Collection, iEmpsSent As Integer = 0

        ' Adding works on a fresh clsJob, so the entry under key 0 is not overwritten.
        If cmdSave.Text = "Add" Then curItem = New clsJob
        G = curItem

        Dim iSite_ID As Integer
        ' ChkSave has already rejected the "None" site, so S should refer to a real site here.
        XSites.FindItemWithText(cmbCustomerSite.Text, S)

        ' An update email is due when the number of assignments, the site, the start or the end
        ' changed.
        If chkSendAssignmentEmails.Checked Then     'Collect Employee pointers for each Deleted assignment, if Email Sending is turned On.
                                                    'If a Job Element is Changed, update all employees assigned to the job, (send email to all), with pref to change if there is an assignment change.
            If G.Assignments.Count <> EmpsAssigned.Count Or G.Site_ID <> S.ItemID _
              Or G.JobStartDate <> dtJobStartDateTime Or G.JobEndDate <> dtJobEndDateTime Then
                bSendUpdateEmail = True
            End If

            ' iSite_ID holds each key of G.Assignments here. Employees in the saved assignments
            ' who are missing from the screen are collected in SelectColl as removed employees.
            For i = 0 To G.Assignments.Count - 1
                iSite_ID = G.Assignments.Keys(i)
                A = G.Assignments.Item(iSite_ID)
                XEmployees.FindItemWithID(A.Employee_ID, E)
                If E.ItemID > 0 And Not EmpsAssigned.Contains(E) Then
                    iEmpsSent += 1
                    SelectColl.Add(E)
                    bSendUpdateEmail = True
                End If
            Next
            ' Each removed employee gets a separate email of type 3, with EmpsToMail refilled for
            ' each one.
            If DBPrefs.bSendDeletedAssignmentEmails Then
                For Each E In SelectColl
                    EmpsToMail.Clear()
                    EmpsToMail.Add(E)
                    fMain.EmailEmpJob(EmpsToMail, G, 3)
                Next
            End If
        End If

        G.Site_ID = S.ItemID
        G.JobTitle = txtJobTitle.Text
        G.JobStartDate = dtJobStartDateTime

        G.JobEndDate = dtJobEndDateTime
        G.Status = cmbStatus.Text
        G.Comments = txtComments.Text

        XTeams.FindItemWithText(cmbTeam.Text, T)
        G.Team_ID = T.ItemID
        ' The saved fee comes from the control's numeric Value; ChkSave parsed its Text only to
        ' validate it.
        FlatRateFee = nudFlatRateFee.Value
        G.FlatRateFee = FlatRateFee

        '****   db Writing Starts here.
        If cmdSave.Text = "Save" Then
            G.SavetoDB()
            SaveEmps()

            SB.Panels(0).Text = G.Text & " saved."
            MessageBox.Show(G.Text & " saved.", "Job Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Existing jobs send a type 2 email, and only when something that affects assignments
            ' changed.
            If bSendUpdateEmail And chkSendAssignmentEmails.Checked Then bSendEmails = EmailEmps(2, G)
        Else    'Must be ADD function
            If bLimitedVersion Then
                ' The limited version adds only while the job count is at or below XJobs.LimMax.
                If XJobs.oItems.Count <= XJobs.LimMax Then
                    G.AddtoDB(False, True)
                    XJobs.oAdd(G)
                    SaveEmps()

                    SB.Panels(0).Text = G.Text & " added."
                    MessageBox.Show(G.Text & " added.", "Job Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If chkSendAssignmentEmails.Checked Then bSendEmails = EmailEmps(1, G)
                Else
                    MessageBox.Show("Maximum Jobs allowed in the Limited version: " & XJobs.LimMax.ToString, "Limited Version Maximum Jobs Exceeded.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                G.AddtoDB(False, True)
                XJobs.oAdd(G)
                SaveEmps()

                SB.Panels(0).Text = G.Text & " added."
                MessageBox.Show(G.Text & " added.", "Job Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If chkSendAssignmentEmails.Checked Then bSendEmails = EmailEmps(1, G)
            End If
        End If

        ' Sending sets chkNAll, so assignments are saved again to store the notified flag.
        If bSendEmails Then
            chkNAll.Checked = bSendEmails
            SaveEmps()      'Save the NotRef Changed
        End If

        ' After an add, curItem returns to the key 0 entry, so LoadItems selects the first combo
        ' entry.
        If cmdSave.Text = "Add" Then curItem = XJobs.oItems.Item(0)
        ' The grid is rebuilt before LoadItems, since LoadItems lists only jobs that appear in
        ' frmAll2.DGJobs.
        frmAll2.InitTables()
        LoadItems()

        Return True

    End Function

    ''' <summary>
    ''' Brings the job's assignments in line with the screen. It rebuilds EmpsAssigned from the list
    ''' box and updates XAsss and the database through SaveEmpsAssigned. It then refills
    ''' G.Assignments from the rebuilt Assignments table.
    ''' </summary>
    Sub SaveEmps()

        G.EmpsAssigned.Clear()
        GetEmpsAssignedFromScreen()
        SaveEmpsAssigned()
        G.Assignments.Clear()

        'Make sure that all the Assignments in the G.Assignments are correct and reset them as needed.
        For Each D1 As DictionaryEntry In Assignments
            A = D1.Value
            ' A is passed ByRef and replaced with the cached instance of the same ID, so G links
            ' to the object other forms share.
            XAsss.FindItemWithID(A.ID, A)   'Make sure that we use the item that is stored in cache.  Not the duplicate.
            A.G = G                         'Set the G for each assignment and link back to G with assignments.
            G.Assignments.Add(A.ItemID, A)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the list box from EmpsAssigned and drops employees no longer in XEmployees;
    ''' bRefsLoaded is False meanwhile so the team handler stays inactive.
    ''' </summary>
    Sub SetScreenRefs()

        'Add Selected Employees to the Screen
        bRefsLoaded = False
        lbEmpAssigned.Items.Clear()
        For Each E In EmpsAssigned
            If XEmployees.oItems.Contains(E.ItemID) Then lbEmpAssigned.Items.Add(E.Text)
        Next
        bRefsLoaded = True

    End Sub

    ''' <summary>
    ''' Maps list box names back to employees by exact display text. Duplicate names and lookups
    ''' that give ItemID 0 are skipped.
    ''' </summary>
    Sub GetEmpsAssignedFromScreen()
        Dim E As clsEmployee = Nothing
        EmpsAssigned.Clear()
        Dim C As Integer = lbEmpAssigned.Items.Count
        For i = 1 To C
            XEmployees.FindItemWithText(lbEmpAssigned.Items(i - 1), E)
            If E.ItemID > 0 And Not EmpsAssigned.Contains(E) Then EmpsAssigned.Add(E)
        Next
    End Sub

    ''' <summary>
    ''' Works in three passes. It first removes assignments whose employee left the list. Next it
    ''' updates or creates one assignment per listed employee. Finally it reloads Assignments from
    ''' the cache.
    ''' </summary>
    Sub SaveEmpsAssigned()
        Dim FoundRef As Boolean, ARef As Integer
        Dim A As clsAss = Nothing
        Dim E As clsEmployee = Nothing

        'Delete any Employees no longer assigned from Assignments.
        For Each D1 As DictionaryEntry In Assignments
            A = D1.Value
            E = XEmployees.oItems.Item(A.Employee_ID)
            If Not EmpsAssigned.Contains(E) Then XAsss.Remove(A.ItemID)
        Next

        'Add any new Refs
        For Each E In EmpsAssigned
            ' ARef is each employee's 1-based position in the list, stored as Pos so
            ' CopyAssignments can restore the order.
            ARef += 1
            FoundRef = False
            For Each D1 As DictionaryEntry In Assignments
                A = D1.Value
                ' On a match, A is left pointing at that employee's existing assignment for the
                ' update branch.
                If A.Employee_ID = E.ItemID Then
                    FoundRef = True
                    Exit For
                End If
            Next

            ' The job length drives HoursWorked when chkOverWriteHoursWorked is checked.
            Dim t As TimeSpan = dtJobEndDateTime - dtJobStartDateTime

            If FoundRef Then
                A.Pos = ARef
                ' Each flag is copied from its "All" checkbox, so every assignment on the job gets
                ' the same four values.
                A.NotfRef = chkNAll.Checked
                A.ConfRef = chkCAll.Checked
                A.RemdRef = chkRAll.Checked
                A.PaidRef = chkPAll.Checked

                A.EmpHrlyRate = E.HourlyRate
                If nudFlatRateFee.Enabled Then A.FlatRateFee = FlatRateFee
                If chkOverWriteHoursWorked.Checked Then
                    ' Jobs shorter than a day use fractional total hours: 09:00 to 13:45 gives
                    ' 4.75.
                    If t.Days < 1 Then
                        A.HoursWorked = t.TotalHours
                    ElseIf bDateTimeChanged Then
                        ' Multi-day jobs count 8 hours per whole day plus the whole hours left
                        ' over. Example: Mon 09:00 to Wed 17:30 gives t = 2 days 8:30, so 2*8 + 8
                        ' = 24 (the 30 minutes are dropped), and Mon 22:00 to Thu 06:00 gives t =
                        ' 2 days 8:00, so 24 as well.
                        A.HoursWorked = (t.Days * 8) + t.Hours
                    End If
                End If
                A.SavetoDB()
            Else
                ' A new assignment for an employee added to the list.
                A = New clsAss
                A.Employee_ID = E.ItemID
                A.Job_ID = curItem.ItemID
                ' For a job just added, XJobs.oAdd has already run, so the cached job is found and
                ' linked.
                If XJobs.oItems.Contains(A.Job_ID) Then A.G = XJobs.oItems.Item(A.Job_ID)  'Tie the A back to the G

                A.Pos = ARef
                A.NotfRef = chkNAll.Checked
                A.ConfRef = chkCAll.Checked
                A.RemdRef = chkRAll.Checked
                A.PaidRef = chkPAll.Checked
                A.EmpHrlyRate = E.HourlyRate
                If nudFlatRateFee.Enabled Then A.FlatRateFee = FlatRateFee
                If chkOverWriteHoursWorked.Checked Then
                    If t.Days < 1 Then
                        A.HoursWorked = t.TotalHours
                    ElseIf bDateTimeChanged Then
                        ' Same hours rule as for existing assignments.
                        A.HoursWorked = (t.Days * 8) + t.Hours
                    End If
                End If

                A.AddtoDB(False, True)
                ' Reads back the database ID before caching so the assignment is stored under its
                ' real key.
                A.GetItemIDFromDB()
                XAsss.oAdd(A)
            End If

        Next

        'Reload Assignments
        Assignments.Clear()
        ' For each listed employee, takes the first cached assignment for this job and employee,
        ' so Assignments ends with at most one entry per employee.
        For Each E In EmpsAssigned
            For Each D1 As DictionaryEntry In XAsss.oItems
                A = D1.Value
                If A.Job_ID = curItem.ItemID And A.Employee_ID = E.ItemID Then
                    Assignments.Add(A.ItemID, A)
                    Exit For
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Loads the named job into every control and puts the form into Add or Save mode. bJobLoaded
    ''' is False throughout, so site, team and title handlers raised by these assignments do
    ''' nothing.
    ''' </summary>
    Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        Dim S As clsSite = Nothing, XC As clsCustomer = Nothing

        If bLoaded Then bJobLoaded = False      'Set this as false anytime we load a new item into the screen.
        ' When a real job is chosen while a customer filter is active, the filter is reset to
        ' "All" so the job's site is in the site list.
        If cmbItems.SelectedIndex > 0 And cmbCustomer.SelectedIndex > 0 Then
            cmbCustomer.SelectedIndex = 0
        End If
        XJobs.FindItemWithText(Name, G)

        bDateTimeChanged = False        'Reset to false everytime we load a new item into the form/screen
        ' CopyAssignments sets all four "All" boxes later; these resets cover the time before it
        ' runs.
        chkNAll.Checked = False
        chkCAll.Checked = False
        chkPAll.Checked = False

        XSites.GetItem(G.Site_ID, S)
        XCustomers.GetItem(S.CustomerID, XC)
        ' A team that no longer exists is cleared on the job.
        If Not XTeams.GetItem(G.Team_ID, T) Then
            G.Team_ID = 0
        End If

        If XC.ItemID > 0 Then
            cmbCustomer.Text = XC.Name
        ElseIf cmbCustomer.Items.Count > 0 Then
            cmbCustomer.SelectedIndex = 0
        End If

        If S.ItemID > 0 Then
            cmbCustomerSite.Text = S.Text
        ElseIf cmbCustomerSite.Items.Count > 0 Then
            cmbCustomerSite.SelectedIndex = 0
        End If

        If T.ItemID > 0 Then
            cmbTeam.Text = T.Text
        ElseIf cmbTeam.Items.Count > 0 Then
            cmbTeam.SelectedIndex = 0
        End If

        txtJobTitle.Text = G.JobTitle
        ' Setting the pickers raises their ValueChanged handlers, which clamp the end and check
        ' chkOverWriteHoursWorked; the mode branch below sets that box again afterwards.
        dtpJobStartDate.Value = G.JobStartDate
        dtpJobStartTime.Value = G.JobStartDate
        dtJobStartDateTime = G.JobStartDate
        dtpJobEndDate.Value = G.JobEndDate
        dtpJobEndTime.Value = G.JobEndDate
        dtJobEndDateTime = G.JobEndDate
        cmbStatus.Text = G.Status
        txtComments.Text = G.Comments


        ' Load the Employees for this job into the EmpsAssigned ArrayList
        lbEmpAssigned.Items.Clear()
        Assignments.Clear()
        CopyAssignments()                       'Fills EmpsAssigned and Assignments (Assignment Collection), from the Job appointments
        For Each E In EmpsAssigned
            lbEmpAssigned.Items.Add(E.Text)
        Next

        ' Resets the employee table to all employees, then shows the assigned names again.
        LoadEmps2Assign_All()
        SetScreenRefs()

        Dim [iS] As Integer
        [iS] = 0
        ' The fee is editable only when every assignment has the same flat fee. Fees 20, 20 and 25
        ' disable the control and show the job's own FlatRateFee instead. With no assignments, or
        ' with the first combo entry, the preference default is shown.
        nudFlatRateFee.Enabled = True
        FlatRateFee = DBPrefs.DefEmpFee
        If cmbItems.SelectedIndex > 0 Then
            For Each D1 As DictionaryEntry In G.Assignments
                A = D1.Value
                [iS] += 1
                If [iS] = 1 Then FlatRateFee = A.FlatRateFee

                If A.FlatRateFee <> FlatRateFee Then nudFlatRateFee.Enabled = False
            Next

            If Not nudFlatRateFee.Enabled Then FlatRateFee = G.FlatRateFee
        End If
        nudFlatRateFee.Value = FlatRateFee

        curItem = G
        ' A job with ItemID 0 is being added.
        If G.ItemID = 0 Then
            cmdSave.Text = "Add"
            ToolTip1.SetToolTip(Me.cmdSave, "Add this Job")

            SB.Panels(0).Text = "Add " & curItem.Text
            chkOverWriteHoursWorked.Checked = True
        Else
            cmdSave.Text = "Save"
            ToolTip1.SetToolTip(Me.cmdSave, "Save this Job")
            ' The count leaves out the first combo entry: index 3 among 10 entries shows "(3/9)".
            SB.Panels(0).Text = "Edit " & curItem.Text & " (" & cmbItems.SelectedIndex & "/" & cmbItems.Items.Count - 1 & ")"
            chkOverWriteHoursWorked.Checked = False
        End If

        If bLoaded Then bJobLoaded = True

    End Sub

    ''' <summary>
    ''' Fills Assignments and EmpsAssigned from the job, with employees ordered by each assignment's
    ''' Pos. Each assignment is inserted before the first entry with a larger Pos, so Pos values 2,
    ''' 1, 3 give the order 1, 2, 3, and equal values keep their arrival order.
    ''' </summary>
    Private Sub CopyAssignments()
        Dim Coll As New ArrayList, Pos As Integer, I As Integer
        Dim A2 As clsAss, checkNotf, checkConf, checkRem, checkPaid, Chk As Boolean

        EmpsAssigned.Clear()
        For Each D1 As DictionaryEntry In G.Assignments
            A = D1.Value
            Pos = Coll.Count
            Assignments.Add(A.ItemID, A)
            For I = 0 To Coll.Count - 1
                A2 = Coll.Item(I)
                If A.Pos < A2.Pos Then
                    Pos = I
                    Exit For
                End If
            Next
            Coll.Insert(Pos, A)
        Next

        ' Each "All" box is checked only when every assignment has that flag; with no assignments,
        ' all four are unchecked.
        Chk = True
        If Coll.Count = 0 Then Chk = False
        checkNotf = Chk
        checkConf = Chk
        checkRem = Chk
        checkPaid = Chk

        For Each A In Coll
            E = XEmployees.oItems(A.Employee_ID)
            If E.ItemID > 0 Then EmpsAssigned.Add(E)  'put the REf in the EmpsAssigned Collection
            If Not A.NotfRef Then checkNotf = False
            If Not A.ConfRef Then checkConf = False
            If Not A.RemdRef Then checkRem = False
            If Not A.PaidRef Then checkPaid = False
        Next
        chkNAll.Checked = checkNotf
        chkCAll.Checked = checkConf
        chkRAll.Checked = checkRem
        chkPAll.Checked = checkPaid

    End Sub


    ''' <summary>
    ''' The combo's first entry is the text of the job under key 0, followed by one entry per grid
    ''' row in grid order. Each listed job is marked with bInGrid.
    ''' </summary>
    Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        Dim ID As Integer

        cmbItems.Items.Clear()
        For Each D1 As DictionaryEntry In XJobs.oItems

            G = D1.Value
            G.bInGrid = False
        Next

        cmbItems.Items.Add(XJobs.oItems.Item(0).Text)

        'If its in the datagrid, add it.
        For Each R As DataGridViewRow In frmAll2.DGJobs.Rows
            ID = R.Cells(0).Value
            For Each D1 As DictionaryEntry In XJobs.oItems
                G = D1.Value
                If G.ItemID = ID Then
                    G.bInGrid = True
                    cmbItems.Items.Add(G.Text)
                    Exit For
                End If
            Next
        Next

        Dr.Close()
        ' curItem is reselected when its text is found after the first entry; otherwise the first
        ' entry is selected, which loads that job.
        If cmbItems.Items.Count > 0 Then
            If curItem Is Nothing Or cmbItems.Items.Count <= 1 Then
                cmbItems.SelectedIndex = 0
            ElseIf cmbItems.FindStringExact(curItem.Text) > 0 Then
                cmbItems.SelectedItem = curItem.Text
            Else
                cmbItems.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Customer names are sorted with "All" at index 0; the customer with ItemID 0 is excluded.
    ''' </summary>
    Private Sub LoadCustomers()
        'Initialize combo on inital form load
        Dim ColC As New ArrayList
        Dim C As clsCustomer

        For Each D1 As DictionaryEntry In XCustomers.oItems         'Load all ID/Refs into an array
            C = D1.Value
            If C.ItemID <> 0 Then ColC.Add(C.Name)
        Next

        ColC.Sort()
        cmbCustomer.Items.Clear()
        cmbCustomer.Items.Add("All")
        For Each strC As String In ColC
            cmbCustomer.Items.Add(strC)
        Next
        cmbCustomer.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the site list with "None" at index 0 and only the selected customer's sites when a
    ''' customer is chosen. It keeps the previous site selected if it is still listed, otherwise
    ''' falls back to "None". ICustIndex 0 always selects "None".
    ''' </summary>
    Private Sub LoadSiteSubSet(ByVal ICustIndex As Integer)
        Dim ColS As New ArrayList, strS As String, strSCurrent As String
        Dim iIndex As Integer = 0

        strSCurrent = cmbCustomerSite.Text
        cmbCustomerSite.Items.Clear()
        cmbCustomerSite.Items.Add("None")

        For Each D1 As DictionaryEntry In XSites.oItems
            S = D1.Value
            If S.ItemID > 0 And _
            (cmbCustomer.SelectedIndex <= 0 _
                    Or cmbCustomer.Text = S.CustomerName) Then
                ColS.Add(S.Text)    'Make sure that all the Sites or Customers Sites match if it was assigned to a Customer
            End If
        Next

        ColS.Sort()
        For Each strS In ColS
            cmbCustomerSite.Items.Add(strS)
            If strS = strSCurrent Then iIndex = cmbCustomerSite.Items.Count - 1
        Next

        If ICustIndex = 0 Then
            cmbCustomerSite.SelectedIndex = 0
        Else
            cmbCustomerSite.SelectedIndex = iIndex
        End If

    End Sub

    Private Sub LoadOtherControls()
        LoadSiteSubSet(0)

        cmbStatus.Items.Clear()
        cmbStatus.Items.Add("Done")
        cmbStatus.Items.Add("ToDo")
        cmbStatus.Items.Add("Canceled")
        cmbStatus.Items.Add("Postponed")
        cmbStatus.Items.Add("Tentative")
        cmbStatus.SelectedIndex = 1

        dtJobStartDateTime = dtpJobStartDate.Value.Date.Add(dtpJobStartTime.Value - dtpJobStartTime.Value.Date)

        XTeams.LoadComboWithItems(cmbTeam, False)
        LoadEmps2Assign_All()

    End Sub

#End Region

#Region " Employee Coll. Selection "

    ''' <summary>
    ''' Limits the selectable employees to those free for the whole job time range. Company
    ''' employees are loaded with their primary team title, and the available IDs come from
    ''' GetAvailableRefs. Rows whose first column is not among them are marked -1 and then deleted.
    ''' </summary>
    Private Sub LoadEmps2Assign_Available()
        bRefsLoaded = False

        Dim ThisTab As DataTable, E As clsEmployee
        Dim AvailRefs As Hashtable = Nothing
        Dim AvailColl As New ArrayList

        ThisTab = Dbo.GetTab("Select E.*," _
                             & Dbo.Sqliif("E.PrimaryTeam_ID=0", "'None'", "TeamTitle") _
                             & " as PrimaryTeam" _
                             & " from WS_Employees E Left Join WS_Teams T on E.PrimaryTeam_ID=T.Team_ID" _
                             & " Where E.Cmp_ID=" & Cmp_ID.ToString _
                             & " order by Lastname,Firstname ", "Emps")

        ' Reads the list box first so the current assignments survive the rebuild in
        ' SetScreenRefs.
        GetEmpsAssignedFromScreen()

        dtJobStartDateTime = dtpJobStartDate.Value.Date.Add(dtpJobStartTime.Value - dtpJobStartTime.Value.Date)
        dtJobEndDateTime = dtpJobEndDate.Value.Date.Add(dtpJobEndTime.Value - dtpJobEndTime.Value.Date)

        GetAvailableRefs(AvailRefs, dtJobStartDateTime, dtJobEndDateTime)

        For Each D2 As DictionaryEntry In AvailRefs
            E = D2.Value
            AvailColl.Add(E.ID)
        Next
        AvailColl.Sort()

        For Each DR As DataRow In ThisTab.Rows
            If Not AvailColl.Contains(CInt(DR(0))) Then
                DR(0) = -1
            Else
                AvailColl.Remove(CInt(DR(0)))
            End If
        Next

        'Now delete the Employees that are not free at that time.
        For i = ThisTab.Rows.Count - 1 To 0 Step -1
            If ThisTab.Rows(i).Item(0) < 0 Then ThisTab.Rows.Remove(ThisTab.Rows(i))
        Next
        tblEmpsToSelect = ThisTab

        SetScreenRefs()
        GetEmpsAssignedFromScreen()
        chkAvailRefs.Checked = True
        bRefsLoaded = True

    End Sub

    ''' <summary>
    ''' Offers every employee of the company for selection, with a primary team title of 'None' when
    ''' no team is set.
    ''' </summary>
    Private Sub LoadEmps2Assign_All()
        tblEmpsToSelect = Dbo.GetTab("Select E.*," _
                             & Dbo.Sqliif("E.PrimaryTeam_ID=0", "'None'", "TeamTitle") _
                             & " as PrimaryTeam" _
                             & " from WS_Employees E Left Join WS_Teams T on E.PrimaryTeam_ID=T.Team_ID" _
                             & " Where E.Cmp_ID=" & Cmp_ID.ToString _
                             & " Order by Lastname,Firstname ", "Emps")
        Dim E As clsEmployee,
        ColEmpNames As New ArrayList

        GetEmpsAssignedFromScreen()

        bRefsLoaded = False
        For Each D2 As DictionaryEntry In XEmployees.oItems
            E = D2.Value
            If E.ItemID > 0 Then ColEmpNames.Add(E.Text)
        Next
        ColEmpNames.Sort()

        SetScreenRefs()

        ' Unchecking raises chkAvailRefs_CheckedChanged when the box was checked, which calls this
        ' method once more.
        chkAvailRefs.Checked = False
        bRefsLoaded = True

    End Sub

#End Region

#Region " Misc Function not important for being a Menu Form "

    ''' <summary>
    ''' Compares the controls with curItem and returns True when any field, the time range, the
    ''' number of assigned employees or an "All" flag differs. A title still reading "(new)" counts
    ''' as unchanged.
    ''' </summary>
    Private Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem

        Dim bChg As Boolean = False, bLoad As Boolean = True

        If txtJobTitle.Text = "(new)" Then Return False

        G = curItem
        If G.ItemID = 0 Then G.Site_ID = 0      'If its a New Job thats being added, its Site_ID = 0 (so the Cancel function and negate the refresh.)
        XSites.FindItemWithText(cmbCustomerSite.Text, S)
        XTeams.FindItemWithText(cmbTeam.Text, T)

        If G.JobTitle <> txtJobTitle.Text Then bChg = True
        If G.Team_ID <> T.ItemID Then bChg = True
        If G.Site_ID <> S.ItemID Then bChg = True
        ' Choosing "None" for a job that has a site counts as a change.
        If G.Site_ID > 0 And cmbCustomerSite.Text.ToLower = "none" Then bChg = True

        ' ChkTimeChange only ever sets bDateTimeChanged, so a change seen once stays flagged until
        ' LoadItem clears it.
        ChkTimeChange()
        If bDateTimeChanged Then bChg = True

        If G.Status <> cmbStatus.Text Then bChg = True
        If G.Comments <> txtComments.Text Then bChg = True

        GetEmpsAssignedFromScreen()       'EmpsAssigned needs to be set for the Assignments check.
        If G.Assignments.Count <> EmpsAssigned.Count Then
            bChg = True
        Else        'SetCheckboxes
            ' With no employees, all four expected flags are False, matching CopyAssignments.
            If EmpsAssigned.Count = 0 Then bLoad = False
            Dim checkNotf As Boolean = bLoad
            Dim checkConf As Boolean = bLoad
            Dim checkRem As Boolean = bLoad
            Dim checkPaid As Boolean = bLoad

            For Each D1 As DictionaryEntry In G.Assignments
                A = D1.Value
                If Not A.NotfRef Then checkNotf = False
                If Not A.ConfRef Then checkConf = False
                If Not A.RemdRef Then checkRem = False
                If Not A.PaidRef Then checkPaid = False
            Next

            If checkNotf <> chkNAll.Checked Then bChg = True
            If checkConf <> chkCAll.Checked Then bChg = True
            If checkRem <> chkRAll.Checked Then bChg = True
            If checkPaid <> chkPAll.Checked Then bChg = True

        End If


        Return bChg

    End Function

    ''' <summary>
    ''' Each picker pair carries the full date and time, since the handlers copy values between
    ''' them, so any difference from the stored start or end sets the flag.
    ''' </summary>
    Private Sub ChkTimeChange()

        If curItem.JobStartDate <> dtpJobStartDate.Value Then bDateTimeChanged = True
        If curItem.JobStartDate <> dtpJobStartTime.Value Then bDateTimeChanged = True
        If curItem.JobEndDate <> dtpJobEndDate.Value Then bDateTimeChanged = True
        If curItem.JobEndDate <> dtpJobEndTime.Value Then bDateTimeChanged = True

    End Sub

    Private Sub Position()
        ' Keeps the button group three button heights above the bottom, centred: a client width of
        ' 600 and a group width of 200 give Left 200.
        grpBtn.Top = Me.ClientSize.Height - (cmdSave.Height * 3)
        grpBtn.Left = (Me.ClientSize.Width - grpBtn.Width) \ 2
    End Sub

    ''' <summary>
    ''' Returns True when the employee is free, or when the user chooses to keep a conflicting
    ''' assignment. Unavailable days are checked first, then other jobs' assignments. With bNotify
    ''' False, any conflict returns False silently. Conflicts with other jobs are appended to Msg
    ''' instead of shown. Cancel returns True with bChkAvailableCancel set.
    ''' </summary>
    Function IsEmpAvailable(ByRef E As clsEmployee, _
                            ByVal dStart As Date, _
                            ByVal dEnd As Date, _
                            ByVal bNotify As Boolean, _
                            ByRef Msg As String) As Boolean
        Dim Ans As DialogResult, SD As DateTime, ED As DateTime
        bChkAvailableCancel = False

        Try
            Try
                Dr2 = GetUnAvailableDays(E.ID, dStart, dEnd)
                If Dr2.HasRows Then       'Only checking the UnAvailableDays Table
                    Dr2.Read()
                    If bNotify Then
                        ' A PartialDay of 0 means the whole day; otherwise the unavailable hours
                        ' are shown.
                        If Dr2("PartialDay") = 0 Then
                            Ans = MessageBox.Show(E.NameFL & " is unavailable on " & Format(Dr2("UnavailableDay"), Pref.Display_mmddyy) & "." & vbCrLf & vbCrLf _
                                                & "Did you want to keep this Assignment?", E.NameFL & " unavailable.", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                        Else
                            Ans = MessageBox.Show(E.NameFL & " is unavailable on " & vbCrLf & vbCrLf _
                                                & Format(Dr2("UnavailableDay"), Pref.Display_mmddyy) & " from " _
                                                  & Format(Dr2("StartTime"), "hh:mm tt") & " to " _
                                                  & Format(Dr2("EndTime"), "hh:mm tt") & "." & vbCrLf & vbCrLf _
                                                & "Did you want to keep this Assignment?", E.NameFL & " unavailable.", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                        End If

                        ' Yes matches no case, so the check continues to other jobs.
                        Select Case Ans
                            Case DialogResult.No
                                Return False
                            Case DialogResult.Cancel
                                bChkAvailableCancel = True
                                Return True     'Let the calling function know that the user had selected to cancel while checking employee availability.
                        End Select
                    Else
                        Return False
                    End If
                End If
                Dr2.Close()

            Catch ex As Exception
                ' A database error in the unavailable-days check is reported, and the other-jobs
                ' check still runs.
                MessageBox.Show("Unable to Find Employee Availablity in Employee Sched Database." & vbCrLf _
                                & "Database may be in Edit mode, or" & vbCrLf _
                                & "Database may not be a Work Scheduler Database." & vbCrLf _
                                & "Message: " & ex.Message, "Database UnAvailableDays Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            'Look in the New Assignments table
            If E.ItemID > 0 Then
                ' The current job is excluded by its ID, so its own assignments never count as a
                ' conflict.
                Dr2 = GetAssignments(E.ID, dStart, dEnd, curItem.ID)
                If Not Dr2 Is Nothing Then
                    If Dr2.HasRows Then
                        Dr2.Read()
                        If bNotify Then
                            SD = Dr2("JobStartDate")
                            ED = Dr2("JobEndDate")
                            ' Only the first conflicting job is described.
                            Msg &= vbCrLf & E.Text & " has a time conflict with another Job (Job_ID: " & Dr2("J.Job_ID").ToString _
                                  & ") " & vbCrLf & "JobTitle: " & Dr2("JobTitle").ToString _
                                  & vbCrLf & "JobStartDate: " & SD.ToString("d") & " at " & SD.ToString("hh:mm tt") _
                                  & vbCrLf & "JobEndDate: " & ED.ToString("d") & " at " & ED.ToString("hh:mm tt") & vbCrLf
                        End If
                        Return False
                    Else
                        Dr2.Close()
                    End If
                End If

            End If

        Catch ex2 As Exception
            ' Any other error counts as unavailable.
            MessageBox.Show("Exception occured while checking Employees Availablity.", "Availablity Check Exception", MessageBoxButtons.OK)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Returns a copy of the employee table, without key 0, minus everyone IsEmpAvailable rejects
    ''' silently for the given range.
    ''' </summary>
    Sub GetAvailableRefs(ByRef AvailRefs As Hashtable, ByVal dStart As Date, ByVal dEnd As Date)

        Try
            AvailRefs = XEmployees.oItems.Clone
            If AvailRefs.Contains(0) Then AvailRefs.Remove(0)

            For Each D2 As DictionaryEntry In XEmployees.oItems
                E = D2.Value
                If Not IsEmpAvailable(E, dStart, dEnd, False, Msg) Then AvailRefs.Remove(E.ItemID)
            Next

        Catch ex As Exception
            MessageBox.Show("Problem Getting Available Employees: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' IEmp is a 1-based list box position. Returns True only when the name resolves to an employee
    ''' with an email address. When mailing everyone with more than one listed, a missing address
    ''' asks whether to continue and bSend follows the answer; otherwise bSend becomes False.
    ''' </summary>
    Private Function GetEmpToMail(ByVal IEmp As Integer, ByRef E As clsEmployee, ByRef bSend As Boolean) As Boolean
        Dim EmpName As String = lbEmpAssigned.Items(IEmp - 1).ToString

        If Not XEmployees.FindItemWithText(EmpName, E) Then
            MessageBox.Show("Employee " & EmpName & " was not found.", "Employee not found", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bSend = False
            Return False
        ElseIf E.Email.Length = 0 Then
            If (bMailAll And lbEmpAssigned.Items.Count > 1) Then
                bSend = MessageBox.Show(E.Text & " has no Email Address specified." & vbCrLf & vbCrLf & "Do you still want to Send?", "Missing Email Address", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            Else
                MessageBox.Show(E.Text & " has no Email Address specified.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Information)
                bSend = False
            End If
            Return False
        End If
        Return True

    End Function

#End Region

    ''' <summary>
    ''' Switches the selectable employee table between the available-only and full lists.
    ''' </summary>
    Private Sub chkAvailRefs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAvailRefs.CheckedChanged
        If chkAvailRefs.Checked Then
            LoadEmps2Assign_Available()
        Else
            LoadEmps2Assign_All()
        End If
    End Sub

    ''' <summary>
    ''' Emails assigned employees before removing the job, while its data is still present. Clearing
    ''' curItem makes LoadItems select the first entry.
    ''' </summary>
    Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem

        Dim job As clsJob = curItem
        If DBPrefs.bSendDeletedAssignmentEmails Then EmailEmps(MailItemType.Deleted, job)
        XJobs.Remove(curItem.ID)
        curItem = Nothing
        frmAll2.InitItemsTables()
        LoadItems()

    End Sub

    ''' <summary>
    ''' bAskSave True first asks for confirmation. Returns True only when ChkSave and SaveItem both
    ''' succeed.
    ''' </summary>
    Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        Dim Ans As Boolean

        If bAskSave Then
            If cmdSave.Text = "Save" Then
                Ans = MessageBox.Show("Save the changes to " & curItem.Text & "?", "Save changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            Else
                Ans = MessageBox.Show("Add the " & Sing(MenuType) & ": " & curItem.Text & "?", "Add the " & Sing(MenuType) & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            End If
            ' Declining returns before bExit is cleared, so cmdClose_Click still closes the form.
            If Not Ans Then Return False
        End If

        bExit = False   'So that we will not exit unless there are no errors.
        If ChkSave(Msg) Then
            If SaveItem() Then
                ' After an add, the first combo entry is selected.
                If cmdSave.Text = "Add" Then cmbItems.SelectedIndex = 0
                bExit = True    'Saved without errors, so cmdClose_Click closes the form.
                Return True
            Else
                Return False
            End If
        Else
            ' An empty Msg means the user already refused at a prompt, so no message is shown.
            If Msg.Length > 0 Then MessageBox.Show(Sing(MenuType) & _
                " cannot be Saved: " & vbCrLf & Msg, Sing(MenuType) & " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function

    Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        ' An unsaved new job cannot be deleted.
        If curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " & Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If curItem.IsOkToRemoveFromDB(True) Then
            DeleteItem()
        End If
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex already loads the job through cmbItems_SelectedIndexChanged, and
    ''' LoadItem then runs once more.
    ''' </summary>
    Sub NextItem() Implements BaseItemAddEditForm.NextItem
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex < cmbItems.Items.Count - 1 Then
            cmbItems.SelectedIndex += 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the last one.")
        End If
    End Sub

    Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex > 0 Then
            cmbItems.SelectedIndex -= 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub

    ''' <summary>
    ''' Get returns the shown job's ID. Set loads the job by ID; when the combo already shows that
    ''' text, the selection would not change, so LoadItem is called directly.
    ''' </summary>
    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            ShowItem = curItem.ItemID
        End Get
        Set(ByVal Value As Integer)
            curItem = XJobs.oItems.Item(Value)
            If cmbItems.SelectedItem <> curItem.Text Then
                cmbItems.SelectedItem = curItem.Text
            Else
                LoadItem(curItem.Text)
            End If
        End Set
    End Property

    Private Sub btnSelectEmptoAssign_Click(ByVal sender As System.Object, ByVal ev As System.EventArgs) Handles btnSelectEmptoAssign.Click
        'We only have to Load the Employee Table.
        Dim ETReturn As ET.clsETEleTab = Nothing
        Dim S As String = ""
        ' Opens the selection dialog over tblEmpsToSelect, with the current assignments passed in.
        Dim RTab As DataTable = EtSelectEmpsfromTable2(ETReturn, "", tblEmpsToSelect, EmpsAssigned)

        ' An ICancel of 1 leaves the list unchanged; otherwise the list is replaced by the
        ' returned rows.
        If ETReturn.ICancel <> 1 Then
            lbEmpAssigned.Items.Clear()
            EmpsAssigned.Clear()
            For Each DR As DataRow In RTab.Rows
                ' Names are built as "Lastname, Firstname" and must equal the employee's display
                ' text for the lookup below to match.
                S = DR("Lastname") + ", " + DR("Firstname")
                lbEmpAssigned.Items.Add(S)
                XEmployees.FindItemWithText(S, E)
                If E.ItemID > 0 And Not EmpsAssigned.Contains(E) Then EmpsAssigned.Add(E)

            Next
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the end date into the end time picker and marks hours for recomputation.
    ''' </summary>
    Private Sub dteJobEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpJobEndDate.ValueChanged
        If bLoaded Then

            dtpJobEndTime.Value = dtpJobEndDate.Value
            dtJobEndDateTime = dtpJobEndDate.Value
            chkOverWriteHoursWorked.Checked = True

            If chkAvailRefs.Checked Then LoadEmps2Assign_All()
        End If
    End Sub

    Private Sub dtpJobEndTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpJobEndTime.ValueChanged
        If bLoaded Then

            ' Keeps the end date picker equal to the full end time value.
            dtpJobEndDate.Value = dtpJobEndTime.Value
            dtJobEndDateTime = dtpJobEndTime.Value
            chkOverWriteHoursWorked.Checked = True
            If chkAvailRefs.Checked Then LoadEmps2Assign_All()
        End If
    End Sub

    ''' <summary>
    ''' Emails the assigned employees with the given mail type and returns whether fMain reported
    ''' success. Candidates are counted from the form's EmpsAssigned, and recipients are gathered by
    ''' list box positions 1 to Gjob.Assignments.Count through GetEmpToMail.
    ''' </summary>
    Function EmailEmps(ByVal IEmailType As Integer, ByVal Gjob As clsJob) As Boolean
        Dim bSend As Boolean = True, iEmailCandidates As Integer
        Dim bSendOK As Boolean = False
        EmpsToMail.Clear()
        Gjob.GetEmpsAssignedFromAssignments()

        For Each E In EmpsAssigned
            If E.Email.Length > 0 Then iEmailCandidates += 1
        Next

        If iEmailCandidates = 0 Then
            bSend = False
        Else
            For I = 1 To Gjob.Assignments.Count
                If GetEmpToMail(I, E, bSend) Then EmpsToMail.Add(E)
                If Not bSend Then Exit For
            Next
        End If

        If bSend Then
            bSendOK = fMain.EmailEmpJob(EmpsToMail, Gjob, IEmailType)
            If bSendOK Then chkNAll.Checked = True
        End If
        Return bSendOK

    End Function

    Private Sub btnCreateTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateTitle.Click
        ResetTitle()
    End Sub

    ''' <summary>
    ''' Builds the title from the start date text, a space, the start time text and the site text.
    ''' An ID suffix is added when chkIncludeID is checked: a new job predicts its number as
    ''' LastAutoNumber + 1, so 41 gives " (ID:42)", and adds nothing while that number is 0. An
    ''' existing job appends its DID.
    ''' </summary>
    Sub ResetTitle()
        With curItem
            txtJobTitle.Text = dtpJobStartDate.Text & " " & dtpJobStartTime.Text & cmbCustomerSite.Text
            If chkIncludeID.Checked Then
                If curItem.ID = 0 Then
                    If XJobs.LastAutoNumber > 0 Then txtJobTitle.Text &= " (ID:" & (XJobs.LastAutoNumber + 1).ToString & ")"
                Else
                    txtJobTitle.Text &= " (JID:" & .DID.ToString & ")"
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Regenerates the title immediately when auto-title is turned on after the form has loaded.
    ''' </summary>
    Private Sub chkAutoCreateTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoCreateTitle.CheckedChanged
        If chkAutoCreateTitle.Checked And bLoaded Then ResetTitle()
    End Sub

    ''' <summary>
    ''' Adding or dropping the ID suffix regenerates the title only while auto-title is on.
    ''' </summary>
    Private Sub chkIncludeID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeID.CheckedChanged
        If chkAutoCreateTitle.Checked And bLoaded Then ResetTitle()
    End Sub


End Class
