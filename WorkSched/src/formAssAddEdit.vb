Imports GenSubs.GSubs

Public Class formAssAddEdit
    Implements BaseItemAddEditForm                         'Interface for Save/Del functions

    Public fMain As formMain

    Dim A As clsAss                     'Assignment pointer
    Dim curItem As clsAss               'Assignment pointer

    Dim G As clsJob                     'Job pointer
    Dim curEmp As clsEmployee           'Current Employee pointer
    Dim bAskSave As Boolean
    Public bLoaded As Boolean = False        'Form Loaded
    Public bAssLoaded As Boolean = False        'Assignment Selected Loaded
    Dim LastCount As Integer            'For Drop Down Recording

    Dim J As Integer
    Dim cmb As ComboBox                 'Drop Down list combo box
    Dim cmb2 As ComboBox                'Drop Down list combo box

    Dim dtJobStartDateTime, dtJobEndDateTime As DateTime      'Start and End of Job 
    Dim bMailAll As Boolean             'Mailing all References of one Assignment
    Dim Job_ID As Integer        'Assignment JobID and EmpID
    Dim Pos As Integer                  'Sub Item Position
    Dim Site_ID As Integer              'Starting Location
    Dim NumberEmployees As Integer      'Number of Reference Codes (Employees) assigned to each job

    Dim Emp_ID As Integer        'Assignment Reference Codes
    Dim NotfRef As Boolean      'Notified Reference
    Dim ConfRef As Boolean      'Confirmed Reference
    Dim RemdRef As Boolean      'Reminded Reference
    Dim PaidRef As Boolean      'Paid Reference
    Dim MenuType As String = "Assignment"   'Used by Sing() to return "Assignment"
    Dim bRefsLoaded As Boolean = False  'Form Loaded
    Dim bFindAssignment As Boolean = False  'Telling sub that we want to find an assignment when contents of CmbBox are changed
    Public EmpsToMail As New ArrayList
    Dim bREChecked As Boolean = False           'Reminder Email Checked

    Public Sub New()
        InitializeComponent()
        Position()
    End Sub

    Private Sub formAssAddEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' bREChecked limits the reminder check to once per instance of this form.
        If Not (bREChecked) Then
            frmMain.ChkAndSendReminderEmail()
        End If
        bREChecked = True
    End Sub

    Private Sub AssAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The check boxes start from the database preferences. bLoaded then lets the change
        ' handlers act.
        chkNotifyConflicts.Checked = DBPrefs.bNotifyAssignmentConflicts
        chkSendAssignmentEmails.Checked = DBPrefs.bSendAssignmentEmails
        bLoaded = True          'form is loaded
        Exit Sub
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        AskSave(False)
    End Sub

    Private Sub cmbItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        If Not bFindAssignment Then
            LoadItem(cmbItems.SelectedItem)         'Put Items into the Screen
        End If
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub

    Private Sub AssAddEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Position()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub

    Private Sub JobAddEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The form is hidden and reused. It only really closes when the whole program is shutting
        ' down (gClosing).
        Me.Hide()
        If Not (gClosing) And Not Modal Then         'If the program is not closing,
            e.Cancel = True             'cancel this close event
        End If
    End Sub

    Private Sub cmbNumberRefs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If chkAvailRefs.Checked Then
            LoadEmps2Assign_Available()
        Else
            LoadEmps2Assign_All()
        End If
    End Sub

    Private Sub cmbRef_SelectedIndexChanged(ByVal sender As Object, ByVal ev As System.EventArgs) Handles cmbEmp.SelectedIndexChanged
        ' All three flags must be set. Each loader clears one of them while it fills the combo
        ' boxes.
        If bLoaded And bAssLoaded And bRefsLoaded Then
            GetScreenEmpInfo()
            If Emp_ID = 0 Then      'if no employee
                chkNRef1.Checked = False
                chkCRef1.Checked = False
                chkRRef1.Checked = False
                chkPRef1.Checked = False
            Else
                chkNRef1.Enabled = True
                chkCRef1.Enabled = True
                chkRRef1.Enabled = True
                chkPRef1.Enabled = True
            End If
            If IsDate(dtJobStartDateTime) = True Then
                NotfRef = chkNRef1.Checked
                ConfRef = chkCRef1.Checked
                RemdRef = chkRRef1.Checked
                PaidRef = chkPRef1.Checked

                ' The result is ignored here. The only effect is the messages shown about
                ' conflicts.
                If chkNotifyConflicts.Checked Then
                    CheckIfAvailable(curEmp, dtJobStartDateTime, dtJobEndDateTime, chkNotifyConflicts.Checked)
                End If
            End If
            ' Picking an employee may switch the screen to that employee's existing assignment for
            ' this job, or to a new unsaved one.
            FindAssignment()
        End If
    End Sub

    Private Sub dteJobDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If bLoaded Then
            CheckAlEmps()
            If chkAvailRefs.Checked Then
                LoadEmps2Assign_All()
            End If
        End If
    End Sub

    Private Sub JobAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The form hides whether or not the save succeeded or was declined.
        If ChgItem() = True Then            'check if there was a change
            AskSave(True)
        End If
        Me.Hide()                           'hide this screen
    End Sub

    Private Sub cmbJobs_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.DropDown
        ' This asks about unsaved edits before the user can pick another assignment from the list.
        If ChgItem() = True Then            'check if there was a change
            AskSave(True)
        End If
    End Sub

    Private Sub dtpJobTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If bLoaded Then
            CheckAlEmps()
            If chkAvailRefs.Checked Then
                LoadEmps2Assign_All()
            End If
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Assignments")
        Exit Sub
    End Sub


    Private Sub btnEMR_Click(ByVal sender As System.Object, ByVal ev As System.EventArgs) Handles btnEMR1.Click
        Dim Empc As New Collection
        Dim bSend As Boolean = True

        ' The send form uses the assigner's Gmail address, so it cannot be sent without one.
        If Pref.AssignersGmailAddr.Length = 0 Then
            MessageBox.Show("Program Preferences has no Gmail Address specified, this is needed to send the email thru Gmail.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        bMailAll = False                                    'Mailing only one Employee, Show BCC box
        Empc.Clear()                                        'Clear the Email address collection
        ' GetRefToMail shows its own message and returns False when the employee is not found or
        ' has no email.
        If GetRefToMail(E, bSend) Then                      'If Employee to mail was found and bSend is True
            Empc.Add(E, Nothing, Nothing, Nothing)          'Add this Employee to the collection
        End If
        If Empc.Count = 0 Then bSend = False    'No Emails to send
        If bSend Then                                       'Send the Email if we have employees to email
            Dim F As New formEmpJobEmail                    'Needs an Assignment
            F.EmpsToMail = Empc                             'Send single Employee to email
            XJobs.FindItemWithText(cmbJobTitle.Text, F.G)
            F.ShowDialog()                                  'Go send it
            ' This only ticks the box on screen. Notified is stored when the assignment is saved.
            chkNRef1.Checked = F.bMailSent 'Set "Notified" reference
        End If
    End Sub

    '********************************************************************************************
    ' Collects all the arrays and makes the screen presentable 
    ' Called by frmMain
    '********************************************************************************************
    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        LoadItems()
        LoadJobs()
        nudFlatRateFee.Text = FormatNumber(DBPrefs.DefEmpFee, 2) ' Employee Fee
        LoadEmps2Assign_All()
        Position()                          'Position the Buttons
        lblPayMethod.Text = DBPrefs.PayMethod
        HP.HelpNamespace = HelpFile
        Exit Sub
    End Sub

    '********************************************************************************************
    ' Check if the Item is OK
    '********************************************************************************************
    Public Function ChkSave(ByRef Msg As String) As Boolean Implements BaseItemAddEditForm.ChkSave

        ' Each failed check appends its own line to Msg, so every problem is reported at once.
        Msg = "" : ChkSave = True
        GetScreenEmpInfo()
        ' With "None" chosen, any reference tick fails validation. The ticks are cleared here so a
        ' second save attempt can pass this check.
        If cmbEmp.Text = "None" Then
            If chkNRef1.Checked Or chkCRef1.Checked Or chkRRef1.Checked Or chkPRef1.Checked Then
                Msg = Msg & "Notified, Confirmed, Reminded, Paid must be false when Employee is 'None'." & vbCrLf
                chkNRef1.Checked = False : chkCRef1.Checked = False : chkRRef1.Checked = False : chkPRef1.Checked = False
                ChkSave = False
                cmbEmp.Focus()
            End If
        End If
        G = CType(XJobs.oItems(curItem.Job_ID), clsJob)
        If G.ItemID = 0 Then
            Msg = Msg & "Job Title has not been selected." & vbCrLf
            ChkSave = False
        End If
        XEmployees.FindItemWithText(cmbEmp.Text, E)
        If E.ItemID = 0 Then
            Msg = Msg & "Employee has not been selected." & vbCrLf
            ChkSave = False
        End If

        ' Availability blocks a save only when conflict notification is on. With the box cleared,
        ' conflicts are not checked at all.
        If IsDate(dtJobStartDateTime) = True And chkNotifyConflicts.Checked Then
            If CheckIfAvailable(curEmp, dtJobStartDateTime, dtJobEndDateTime, chkNotifyConflicts.Checked) = False Then
                Msg = Msg & "Employee is not available." & vbCrLf
                ChkSave = False
            End If
        End If
        Exit Function
    End Function

    '********************************************************************************************
    ' Save the Item
    '********************************************************************************************
    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        ' The button text is set by LoadSet: "Add" when the current item's ItemID is 0, otherwise
        ' "Save".
        If cmdSave.Text = "Add" Then
            curItem = New clsAss            'Add a new Assignment object
        End If

        A = curItem                         'Fill up the assignment object
        GetScreenEmpInfo()                  'Employee and References
        Dim bSendEmail As Boolean = False
        Dim EOldEmp As clsEmployee
        Dim ENewEmp As clsEmployee
        Dim bSave As Boolean = False

        XEmployees.FindItemWithText(cmbEmp.Text, ENewEmp)
        ' Emails go out only when the check box is on and the employee differs from the one stored
        ' on the assignment. Saving other fields alone sends nothing.
        If chkSendAssignmentEmails.Checked = True And Not A.Employee_ID = ENewEmp.ItemID Then   'Send emails and a Different Employee than current assignment?
            bSendEmail = True                               'Yes, indicate that we want to send an email
            If A.Employee_ID > 0 Then       'If there was an Employee assigned
                EmpsToMail.Clear()                          'Get ready to add another Employee to the mailing list
                If XEmployees.FindItemWithID(A.Employee_ID, EOldEmp) Then
                    EmpsToMail.Add(EOldEmp)                 'Send to the employee who is leaving this Assignment
                    If EmpsToMail.Count > 0 Then
                        ' G here is still the job stored on curItem, which ChkSave set before
                        ' SaveItem runs. So the leaving employee is told about the old job, not
                        ' the one now on screen. Type 3 is the same type DeleteItem sends.
                        fMain.EmailEmpJob(EmpsToMail, G, 3)
                    End If
                End If
            End If
        End If

        E = ENewEmp
        A.Employee_ID = E.ItemID       'Employee to work on this job
        A.NotfRef = chkNRef1.Checked 'Chk the screen for notify reference
        A.ConfRef = chkCRef1.Checked 'Check the screen for confirm reference
        A.RemdRef = chkRRef1.Checked 'Chk the screen for reminder reference
        A.PaidRef = chkPRef1.Checked 'Check the screen for paid reference

        'G is the job we have selected on the menu screen
        XJobs.FindItemWithText(cmbJobTitle.Text, G)   ' the Job that is assigned to be worked on this assignment
        A.G = G                             'Put this job into the assignment
        A.Job_ID = G.ItemID                     ' Assignment JobID and EmpID
        A.HoursWorked = CType(nudHoursWorked.Text, Double) 'Get the hours worked
        A.FlatRateFee = CType(nudFlatRateFee.Text, Double) 'Get the flat rate pay

        If cmdSave.Text = "Save" Then           'Save the Assignment
            A.SavetoDB()
            SB.Panels(0).Text = A.Text & " saved."
            MessageBox.Show(A.Text & " saved.", "Assignment Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If bSendEmail And chkSendAssignmentEmails.Checked Then
                bSave = EmailEmps(1)
            End If

        Else
            A.AddtoDB(True, True)             'Add updated Assignment to Database
            G.Assignments.Add(A.ID, A)       'Add to the Assignments Collection in the Job
            XAsss.oAdd(A)
            ' After an add, the current item goes back to the key-0 entry. LoadItems puts that
            ' entry first in the list and uses it as the blank item for the next add.
            curItem = CType(XAsss.oItems(0), clsAss)
            SB.Panels(0).Text = A.Text & " saved."            'Show user, the Assignment has been saved
            MessageBox.Show(A.Text & " saved.", "Assignment Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If chkSendAssignmentEmails.Checked Then
                bSave = EmailEmps(1)
            End If
        End If
        ' A second database write records Notified only when an email actually went out.
        If bSave Then        'Email was sent
            A.NotfRef = bSave
            A.SavetoDB()
        End If
        ' The tables are reloaded before LoadItems because LoadItems builds its list from the rows
        ' of frmAll2.DGAsss.
        frmAll2.InitTables() 'Reload all the tables
        LoadItems()                 'Change screen
        Return True
    End Function

    '********************************************************************************************
    ' Set the Screen Employee and Reference Codes
    '********************************************************************************************
    Public Sub SetScreenEmp()
        ' This is cleared while cmbEmp is set below, so cmbRef_SelectedIndexChanged does nothing
        ' until the reference flags are back on screen.
        bRefsLoaded = False

        Dim strEmp As String = ""
        If Emp_ID > 0 AndAlso XEmployees.oItems.Contains(Emp_ID) Then    'If there is an employee
            E = CType(XEmployees.oItems(Emp_ID), clsEmployee)
            curEmp = E              'Save the current employee
            If Not E Is Nothing Then 'make sure E is set
                strEmp = E.Text     'Get Employee text
            End If

        End If

        If strEmp.Length > 0 Then   'is there is an employee name?
            cmbEmp.Text = strEmp    'Use that name
        Else                        'Otherwise,
            If cmbEmp.Items.Count > 0 Then 'if there is at least one item,
                ' Index 0 is "None", which is used when the employee is unknown or missing from
                ' the loaded list.
                cmbEmp.SelectedIndex = 0    'use the first (None)
            End If
        End If

        If Emp_ID = 0 Then          'If there is no employee
            'Disable the employee reference check boxes (so we don't accidently set these when there is no employee)
            NotfRef = False : ConfRef = False : RemdRef = False : PaidRef = False
            chkNRef1.Enabled = False : chkCRef1.Enabled = False : chkRRef1.Enabled = False : chkPRef1.Enabled = False
        Else                        'There is an employee assigned 
            'Enable the employee reference check boxes (valid when there is an employee)
            chkNRef1.Enabled = True : chkCRef1.Enabled = True : chkRRef1.Enabled = True : chkPRef1.Enabled = True
        End If

        'The next part is needed even if cmbEmp is empty or "None"
        chkNRef1.Checked = NotfRef
        chkCRef1.Checked = ConfRef
        chkRRef1.Checked = RemdRef
        chkPRef1.Checked = PaidRef

        bRefsLoaded = True          'Allow Screen Events to be allowed

    End Sub


    '********************************************************************************************
    ' Puts the Ref Codes and E.ItemID into current assignment
    ' Requires: current cmbEmp into address E
    '********************************************************************************************

    Public Sub GetScreenEmpInfo()

        'Gets ALL of the Employee info from the cmbEmp combo box when Employee changes in the combobox"
        'Get current employee record into E
        XEmployees.FindItemWithText(cmbEmp.Text, E)
        ' Callers that need the stored values must restore them afterwards, as LoadItem does.
        curEmp = E
        Emp_ID = E.ItemID

        NotfRef = chkNRef1.Checked
        ConfRef = chkCRef1.Checked
        RemdRef = chkRRef1.Checked
        PaidRef = chkPRef1.Checked

    End Sub

    '********************************************************************************************
    ' Load Assignment into the Screen and go to first Employee
    '********************************************************************************************
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        Try                                 'Show any load errors
            ' While this is False, the cmbEmp and cmbJobTitle handlers skip FindAssignment.
            ' Without it, refilling the combo boxes during a load would jump to a different
            ' assignment partway through.
            bAssLoaded = False              'tell CMB EVENT NOT TO DO STUFF!!!!
            XAsss.FindItemWithText(Name, A)
            curItem = A
            Job_ID = A.Job_ID           'Get JobID
            Emp_ID = A.Employee_ID      'Get employee ID

            'get data on the job associated with this assignment
            'If required, positions the job combo boxes to the selected assignment   
            G = CType(XJobs.oItems(Job_ID), clsJob)
            ' This counts the assignments held by the job.
            lblNumberEmps.Text = CStr(G.Assignments.Count)
            If G.ItemID > 0 And G.JobTitle.Length > 0 Then
                cmbJobTitle.Text = G.Text
            Else
                If cmbJobTitle.Items.Count > 0 Then
                    cmbJobTitle.SelectedIndex = 0   'Use the first item available
                End If
            End If

            LoadEmps2Assign_All()
            ' LoadEmps2Assign_All calls GetScreenEmpInfo, which reads the combo box and check
            ' boxes still showing the previous item. That overwrites Emp_ID and the four reference
            ' flags, so they are restored from A here before SetScreenEmp uses them.
            Emp_ID = A.Employee_ID                  'Employee ID needs to be restored
            NotfRef = A.NotfRef                     'Get Reference Codes
            ConfRef = A.ConfRef
            RemdRef = A.RemdRef
            PaidRef = A.PaidRef
            SetScreenEmp()                          'Set Employee combo box
            ' This must come after the job title is set above. Changing cmbJobTitle resets
            ' nudHoursWorked to the job's span, so the stored hours are written back here.
            nudHoursWorked.Value = CType(A.HoursWorked, Decimal) 'Set hours worked
            nudFlatRateFee.Value = CType(A.FlatRateFee, Decimal)  'Set Flat Rate fee
            ' Only the input that matches the database pay method stays enabled. Any other value
            ' enables both, matching the combined case in ShowCost.
            If DBPrefs.PayMethod = "Hourly" Then
                nudFlatRateFee.Enabled = False
            ElseIf DBPrefs.PayMethod = "FlatRate" Then
                nudHoursWorked.Enabled = False
            Else
                nudHoursWorked.Enabled = True
                nudFlatRateFee.Enabled = True
            End If
            ShowCost()                              'Show the total cost of this job
            LoadSet()                               'Change Title bar text

            ' This is only reached when every step above succeeded. After a caught error the flag
            ' stays False, and the employee and job handlers stay inactive until a later load
            ' succeeds.
            bAssLoaded = True  'tell CMB's it's OK to do events
        Catch ex As Exception
            MessageBox.Show("Item Load problem: " & ex.Message)
        End Try

        Exit Sub
    End Sub

    '********************************************************************************************
    ' Set the Buttons and Title text
    '********************************************************************************************
    Public Sub LoadSet()
        ' ItemID 0 marks the unsaved placeholder. In edit mode the count excludes that entry: with
        ' five list entries and the third selected, the text shows "(2/4)".
        If curItem.ItemID = 0 Then
            cmdSave.Text = "Add"
            ToolTip1.SetToolTip(cmdSave, "Add this Assignment")
            SB.Panels(0).Text = "Add " & curItem.Text
        Else
            cmdSave.Text = "Save"
            ToolTip1.SetToolTip(cmdSave, "Save this Assignment")
            SB.Panels(0).Text = "Edit " & curItem.Text & " (" & cmbItems.SelectedIndex & "/" & cmbItems.Items.Count - 1 & ")"
        End If

    End Sub

    '********************************************************************************************
    ' Loads the cmbItems box and tries to position to Current Assignment
    '********************************************************************************************
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        cmbItems.Items.Clear()
        Dim J As Integer

        ' Remove InGrid Flags
        Dim E As DictionaryEntry
        ' bInGrid is cleared on every assignment and then set again only for those found in the
        ' grid below.
        For Each E In XAsss.oItems
            A = CType(E.Value, clsAss)
            A.bInGrid = False
        Next
        ' The key-0 entry always sits at index 0. The remaining entries follow the row order of
        ' the frmAll2 grid, and only assignments present in the grid are listed.
        cmbItems.Items.Add(XAsss.oItems(0).Text) 'Add the first entry
        For Each Row As DataGridViewRow In frmAll2.DGAsss.Rows
            J = Row.Cells(0).Value
            ' This is a linear search per grid row, so the cost grows with rows times assignments.
            For Each E In XAsss.oItems
                A = CType(E.Value, clsAss)
                If A.ItemID = J Then
                    A.bInGrid = True
                    cmbItems.Items.Add(A.Text)
                    Exit For
                End If
            Next
        Next
        Dr.Close()
        If curItem Is Nothing Or cmbItems.Items.Count <= 1 Then         'if current Assignment is nothing
            cmbItems.SelectedIndex = 0           'Make the first item the current
        Else
            For Each E In XAsss.oItems
                A = CType(E.Value, clsAss)
                If A.ItemID = curItem.ItemID Then
                    Exit For
                End If
            Next
            ' A match at index 0 is the placeholder entry. It is treated like no match, and both
            ' cases land on index 0.
            If cmbItems.FindStringExact(curItem.Text) > 0 Then 'is there an Item in the combo box?
                cmbItems.SelectedItem = curItem.Text  'Yes, it is OK to set it
            Else
                cmbItems.SelectedIndex = 0  'No, then set the combo box to the first Item
            End If
            If cmbItems.SelectedIndex < 0 Then cmbItems.SelectedIndex = 0
        End If
        blnAsssChanged = True                                'Do the propercommand for F5
        Exit Sub
    End Sub

    '********************************************************************************************
    ' Load the Jobs to cmbJobTitle
    '********************************************************************************************
    Public Sub LoadJobs()
        cmbJobTitle.Items.Clear()
        cmbJobTitle.Items.Add("None")

        Dim G As clsJob
        Dim E As DictionaryEntry
        For Each E In XJobs.oItems
            G = CType(E.Value, clsJob)
            ' The key-0 job is skipped because "None" is already the first entry.
            If G.ID > 0 Then
                cmbJobTitle.Items.Add(G.Text)
            End If
        Next
        cmbJobTitle.SelectedItem = 0
        Exit Sub

    End Sub

    '********************************************************************************************
    ' Load Employees to be assigned only Available ones, don't preload a current name into the list
    '********************************************************************************************
    Private Sub LoadEmps2Assign_Available()
        bRefsLoaded = False 'this lets the event procedure know to be patient

        Dim availEmps As Hashtable = Nothing                    'Available employee list
        Dim alEmps As New ArrayList
        Dim E As DictionaryEntry

        ' This fills curEmp, which GetAvailableEmps needs in order to keep the current employee in
        ' the list.
        GetScreenEmpInfo()
        GetAvailableEmps(availEmps, dtJobStartDateTime, dtJobEndDateTime)
        Dim Employ As clsEmployee
        For Each E In availEmps
            Employ = CType(E.Value, clsEmployee)
            alEmps.Add(Employ.Text)     'Create a sorted list of all employees
        Next
        ' The names are sorted by display text. Index 0 is kept free for "None".
        alEmps.Sort()

        cmbEmp.Items.Clear()                'Empty the combo box
        cmbEmp.Items.Add("None")            'first add a "None" string
        For Each s As String In alEmps       'Add the names to the combo box
            ' The "(new)" entry is left out of the available list. The all-employees list filters
            ' out ItemID 0 instead.
            If Not s = "(new)" Then cmbEmp.Items.Add(s)
        Next
        ' Clearing the items drops the selection. Index 0 is shown until SetScreenEmp selects the
        ' saved employee again.
        cmbEmp.SelectedIndex = 0            'Show "None"

        SetScreenEmp()
        GetScreenEmpInfo()
        ' If the box is already checked, assigning True raises no CheckedChanged. So this does not
        ' re-enter chkAvailRefs_CheckedChanged, which called this sub.
        chkAvailRefs.Checked = True         'Check the box (should be checked already)

        bRefsLoaded = True                  'Enable the SelectedIndexChanged event to remove refs

    End Sub

    '********************************************************************************************
    ' Load Employees to be assigned, don't preload a current name into the list
    '********************************************************************************************
    Private Sub LoadEmps2Assign_All()
        Dim Employ As clsEmployee
        Dim empNames As New ArrayList
        GetScreenEmpInfo()                  'Get current Employee info
        bRefsLoaded = False                 'this lets the event procedure know to be patient

        Dim E As DictionaryEntry
        For Each E In XEmployees.oItems
            Employ = CType(E.Value, clsEmployee)
            If Employ.ItemID > 0 Then
                empNames.Add(Employ.Text)          'Create a sorted list of all employees
            End If
        Next
        empNames.Sort()

        cmbEmp.Items.Clear()                'Empty the combo box
        cmbEmp.Items.Add("None")            'first add a "None" string
        For Each s As String In empNames    'Add the names to the combo box
            cmbEmp.Items.Add(s)
        Next
        cmbEmp.SelectedIndex = 0            'Show "None"

        SetScreenEmp()

        ' Assigning the value the box already has raises no CheckedChanged event, so this does not
        ' reload the list a second time.
        chkAvailRefs.Checked = False        'Show all employees are being displayed

        bRefsLoaded = True                  'Enable the SelectedIndexChanged event to remove refs
    End Sub

    '********************************************************************************************
    ' Check if there are changes
    '********************************************************************************************
    Private Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        ChgItem = False
        A = curItem
        ' This is not read-only. It resets A to curItem and refreshes E, curEmp, Emp_ID and the
        ' four reference flags from the screen.
        GetScreenEmpInfo()
        If Not A.Employee_ID = Emp_ID Then ChgItem = True
        If Not A.NotfRef = chkNRef1.Checked Then ChgItem = True
        If Not A.ConfRef = chkCRef1.Checked Then ChgItem = True
        If Not A.RemdRef = chkRRef1.Checked Then ChgItem = True
        If Not A.PaidRef = chkPRef1.Checked Then ChgItem = True
        ' The stored Double is compared with the control's text, so a difference in formatting
        ' alone does not count as a change.
        If Not A.HoursWorked = nudHoursWorked.Text Then ChgItem = True
        If Not A.FlatRateFee = nudFlatRateFee.Text Then ChgItem = True
    End Function

    '********************************************************************************************
    ' Reposition screen items
    '********************************************************************************************
    Private Sub Position()
        ' Worked example: with a client size of 704 x 627 and buttons 22 high, the top is 627 - 66
        ' = 561 and the left is (704 - 534) \ 2 = 85.
        grpBtn.Top = Me.ClientSize.Height - (cmdSave.Height * 3) 'Position the buttons at the bottom of the screen
        grpBtn.Left = (Me.ClientSize.Width - grpBtn.Width) \ 2  'Center the buttons
    End Sub

    '********************************************************************************************
    ' Check if the E is available to work in time period (dtStart-dtEnd), displays error messages if not (bNotify)
    ' Returns True if E is available, False if E is unavailable 
    '********************************************************************************************
    Public Function CheckIfAvailable(ByVal E As clsEmployee, ByVal dtStart As DateTime, ByVal dtEnd As DateTime, ByVal bNotify As Boolean) As Boolean
        Dim J As clsJob
        Try
            ' A database error in the unavailable-days lookup is reported and then ignored. The
            ' check goes on to other assignments instead of treating the employee as unavailable.
            Try
                Dr2 = GetUnAvailableDays(E.ID, dtStart, dtEnd)
                If Dr2.HasRows Then                      'Found unavailable days list
                    Dr2.Read()
                    If bNotify Then
                        If Dr2("PartialDay") = 0 Then
                            MessageBox.Show(E.NameFL & " is unavailable on " & Format(Dr2("UnavailableDay"), Pref.Display_mmddyy) & ".", E.NameFL & " unavailable.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Else
                            MessageBox.Show(E.NameFL & " is unavailable on " & vbCrLf & vbCrLf & Format(Dr2("UnavailableDay"), Pref.Display_mmddyy) & " from " & Format(Dr2("StartTime"), "hh:mm tt") & " to " & Format(Dr2("EndTime"), "hh:mm tt") & ".", E.NameFL & " unavailable.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        End If
                    End If
                    Dr2.Close()
                    Return False                         'Show employee is NOT available to work On This Day 
                Else
                    Dr2.Close()

                End If
            Catch Ex As Exception
                MessageBox.Show("Unable to Find Employee Availablity in Employee Sched Database." & vbCrLf & _
                                "Database may be in Edit mode, or" & vbCrLf & _
                                "Database may not be a Work Scheduler Database.", _
                                "Database UnAvailableDays Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            ' The overlap check against other assignments runs only for a real employee (ItemID
            ' above 0). The unavailable-days check above runs for any E.
            If E.ItemID > 0 Then         'Employee is chosen on this item (possible that there is no employee assigned yet)
                ' G is the form's current job. Only the first matching row is reported.
                Dr2 = GetAssignments(E.ID, dtStart, dtEnd, G.ID) 'Check all Assignments starting between dtJobStartDateTime and dtJobEndDateTime
                If Not Dr2 Is Nothing Then
                    If Dr2.HasRows Then                  'Found other Assignment that matches criteria, 
                        Dr2.Read() 'Return first answer
                        If bNotify Then 'Is OK to tell user about this duplicate Assignment
                            J = New clsJob
                            J.GetFromDB(Dr2("J.Job_ID"))
                            ' Assignment conflicts are appended to Msg rather than shown, even
                            ' when bNotify is True. Only the unavailable-day case pops up a
                            ' message box.
                            Msg = Msg & vbCrLf & E.Text & " is Assigned to another Job: " & _
                                vbCrLf & "JID: " & J.DID.ToString & _
                                vbCrLf & "JobTitle: " & J.JobTitle & _
                                vbCrLf & "JobStartDate: " & J.JobStartDate.ToString("d") & " at " & J.JobStartDate.ToString("hh:mm tt") & _
                                vbCrLf & "JobEndDate: " & J.JobEndDate.ToString("d") & " at " & J.JobEndDate.ToString("hh:mm tt") & _
                                ".  " & vbCrLf & vbCrLf
                        End If
                        Dr2.Close()
                        Return False                            'this employee is NOT available
                    End If
                    Dr2.Close()
                End If
            End If
        Catch Ex As Exception
            MessageBox.Show("Exception occured while checking Employees Availablity: " & Ex.Message, "Availablity Check Exception", MessageBoxButtons.OK)
            Return False
        End Try
        Return True                                 'Employee is available this day and dtJobStartDateTime time
    End Function

    '********************************************************************************************
    ' Get Available Employees who are free from dStart to dEnd
    '********************************************************************************************
    Public Sub GetAvailableEmps(ByRef AvailEmps As Hashtable, ByVal dStart As DateTime, ByVal dEnd As DateTime)

        Try
            ' Hashtable.Clone is a shallow copy, so removing entries from AvailEmps leaves
            ' XEmployees.oItems intact. The loop walks the original table because removing from
            ' the table being enumerated would throw.
            AvailEmps = CType(XEmployees.oItems.Clone, Hashtable)   ' Creates a copy of the Employee Collection
            ' Key 0 is dropped because both employee loaders add their own "None" entry at the
            ' top.
            If AvailEmps.Contains(0) Then AvailEmps.Remove(0)       ' remove the "None" Employee
            Dim E As DictionaryEntry
            For Each E In XEmployees.oItems                         ' For every Employee
                ' This writes the shared clsGlobals.E on every pass. After the loop it holds
                ' whichever employee was enumerated last.
                clsGlobals.E = CType(E.Value, clsEmployee)
                ' The current employee is kept even when busy, so the combo box can still show who
                ' is assigned. bNotify is False so that checking every employee raises no message
                ' boxes.
                If Not (clsGlobals.E.ID = curEmp.ID) And Not CheckIfAvailable(clsGlobals.E, dStart, dEnd, False) Then    ' Not the current employee, and not available (no error msgs are displayed)
                    AvailEmps.Remove(clsGlobals.E.ItemID)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Problem Getting Available Employees: " & ex.Message)
        End Try

    End Sub

    '********************************************************************************************
    ' Assigned Employee Reference text box entries
    '********************************************************************************************
    Public Sub CheckAlEmps()
        If bLoaded And bAssLoaded Then
            If IsDate(dtJobStartDateTime) = True And chkNotifyConflicts.Checked Then
                ' A blank employee name skips the check.
                If Len(Trim(cmbEmp.Text)) > 0 Then
                    CheckIfAvailable(curEmp, dtJobStartDateTime, dtJobEndDateTime, chkNotifyConflicts.Checked)
                End If
            End If
        End If
    End Sub

    '********************************************************************************************
    ' Mail One Employee Assigned to this Job and get reference code change
    '********************************************************************************************    
    Private Function GetRefToMail(ByRef E As clsEmployee, ByRef bSend As Boolean) As Boolean
        If Not XEmployees.FindItemWithText(cmbEmp.Text, E) Then
            MessageBox.Show("Employee has not been Selected yet.", "Employee has not been Selected", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            bSend = False
            Return False
        ElseIf E.Email.Length = 0 Then                       'Refcode has no email
            MessageBox.Show(E.Text & " has no Email Address specified.", "Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            bSend = False
            Return False
        End If
        Return True
    End Function

    '********************************************************************************************
    ' Display all references when box is not checked
    '********************************************************************************************
    Private Sub chkAvailRefs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAvailRefs.CheckedChanged

        If chkAvailRefs.Checked Then
            LoadEmps2Assign_Available()
        Else
            LoadEmps2Assign_All()
        End If

    End Sub

    '********************************************************************************************
    ' Delete Item
    '********************************************************************************************
    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        Dim oldEmp As clsEmployee
        ' The old employee is looked up before the assignment is removed, because the removal
        ' email needs that employee.
        XEmployees.FindItemWithID(curItem.Employee_ID, oldEmp)  'If employee assigned is to be removed (set to 0)
        XAsss.Remove(curItem.ID)                                'remove it from the menu array
        If curItem.Job_ID > 0 AndAlso XJobs.oItems.ContainsKey(curItem.Job_ID) Then
            G = CType(XJobs.oItems(curItem.Job_ID), clsJob) 'Get the old job that has been removed
            If G.Assignments.ContainsKey(curItem.ID) Then   ' if this Assignment is assigned to this Job, then 
                G.Assignments.Remove(curItem.ItemID)       'Remove this assignment from the remaining Job assignments
                ' The unassignment email needs the screen check box, the database preference and
                ' an actual assigned employee.
                If chkSendAssignmentEmails.Checked And DBPrefs.bSendDeletedAssignmentEmails And oldEmp.ID > 0 Then 'Are we sending emails, AND is there is an Employee assigned
                    EmpsToMail.Clear()                          'oldEmp is only employee to send email to
                    EmpsToMail.Add(oldEmp)                      'Send to the employee who is leaving this Assignment
                    fMain.EmailEmpJob(EmpsToMail, G, 3)    'Unassigned Job 
                End If
            End If

        End If
        frmAll2.InitTables()                                   'Reload all_Jobs entries
        LoadItems()
    End Sub

    '********************************************************************************************
    ' Ask to Save
    '********************************************************************************************
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        Dim bYes As Boolean
        ' Answering No returns False without saving. NextItem, PreviousItem and cmdClose_Click
        ' ignore the result, so the screen edits are dropped when they move on.
        If bAskSave Then
            If cmdSave.Text = "Save" Then
                bYes = MessageBox.Show("Save the changes to " & curItem.Text & _
                    "?", "Save changes?", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            Else
                bYes = MessageBox.Show("Add the " & Sing(MenuType) & ": " & curItem.Text & "?", _
                    "Add the " & Sing(MenuType) & "?", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            End If
            If Not bYes Then        'cancel the close event
                Return False                                'Don't do any closing events
            End If
        End If
        ' Validation runs on every save, including the direct Save button where no question is
        ' asked.
        If ChkSave(Msg) Then
            If SaveItem() Then
                If (cmdSave.Text = "Add") Then
                    cmbItems.SelectedIndex = 0              'Return the item to the first item in the list
                End If
                Return True
            End If
        Else
            MessageBox.Show(Sing(MenuType) & " cannot be Saved: " & vbCrLf & Msg, Sing(MenuType) & " Not Saved.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        Return False
    End Function

    '********************************************************************************************
    ' Check if Item can be deleted
    '********************************************************************************************
    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        ' ItemID 0 is the unsaved placeholder, which has nothing in the database to delete.
        If curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " & Sing(MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf curItem.IsOkToRemoveFromDB(True) Then
            DeleteItem()
        End If
        Exit Sub
    End Sub

    '********************************************************************************************
    ' Load next Item
    '********************************************************************************************
    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        If ChgItem() Then
            AskSave(True)
        End If
        ' This stops at the last entry rather than wrapping around.
        If cmbItems.SelectedIndex < (cmbItems.Items.Count - 1) Then
            cmbItems.SelectedIndex += 1
            LoadItem(cmbItems.Text)             'shows next Item
            Exit Sub
        End If
        MessageBox.Show("That's the last one.")
    End Sub

    '********************************************************************************************
    ' Load previous Item
    '********************************************************************************************
    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If ChgItem() Then
            AskSave(True)
        End If
        ' Index 0 is the placeholder, so moving back stops there.
        If cmbItems.SelectedIndex > 0 Then
            cmbItems.SelectedIndex -= 1
            LoadItem(cmbItems.Text)             'shows previous Item
            Exit Sub
        End If
        MessageBox.Show("That's the first one.")
    End Sub

    '********************************************************************************************
    ' Show Item with id
    '********************************************************************************************
    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            Return curItem.ItemID
        End Get
        Set(ByVal ID As Integer)
            curItem = CType(XAsss.oItems(ID), clsAss)
            ' Setting SelectedItem loads through cmbItems_SelectedIndexChanged. If the item is
            ' already selected, no change event fires, so it is loaded directly.
            If cmbItems.SelectedItem <> curItem.Text Then
                cmbItems.SelectedItem = curItem.Text 'Use the combo box to actually change the contents
            Else
                LoadItem(curItem.Text)      'it is already displayed
            End If
        End Set
    End Property
    '********************************************************************************************
    ' Load the Employee Info for selected Job
    '********************************************************************************************
    Private Sub cmbJobTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbJobTitle.SelectedIndexChanged
        XJobs.FindItemWithText(cmbJobTitle.Text, G)
        Job_ID = G.ItemID
        ' Index 0 is "None". Choosing it leaves the customer, site, date and status labels, and
        ' dtJobStartDateTime, holding the previous job's values.
        If cmbJobTitle.SelectedIndex > 0 Then
            S = CType(XSites.oItems(G.Site_ID), clsSite)
            C = CType(XCustomers.oItems(S.CustomerID), clsCustomer)
            lblCustomer.Text = C.Name
            lblLocation.Text = S.SiteName
            lblStartDate.Text = Format(G.JobStartDate, Pref.Display_mmddyy)
            lblStartTime.Text = Format(G.JobStartDate, "hh:mm tt")
            lblEndDate.Text = Format(G.JobEndDate, Pref.Display_mmddyy)
            lblEndTime.Text = Format(G.JobEndDate, "hh:mm tt")

            ' The start and end are rebuilt from the job's dates formatted with the invariant
            ' culture, so they keep only minute precision. A job starting at 14:30:45 gives
            ' 14:30:00.
            dtJobStartDateTime = DateTime.ParseExact(G.JobStartDate.ToString(Pref.Display_mmddyy & " hh:mm tt", System.Globalization.DateTimeFormatInfo.InvariantInfo), Pref.Display_mmddyy & " hh:mm tt", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            dtJobEndDateTime = DateTime.ParseExact(G.JobEndDate.ToString(Pref.Display_mmddyy & " hh:mm tt", System.Globalization.DateTimeFormatInfo.InvariantInfo), Pref.Display_mmddyy & " hh:mm tt", System.Globalization.DateTimeFormatInfo.InvariantInfo)

            ' The default hours are the job's span. For example, 08:00 to 16:30 gives 8.5. An end
            ' before the start gives a negative value, which is below the control's minimum of 0
            ' and is rejected by NumericUpDown.
            nudHoursWorked.Value = CType((dtJobEndDateTime - dtJobStartDateTime).TotalHours, Decimal)
            lblStatus.Text = G.Status
            lblNumberEmps.Text = CStr(G.Assignments.Count)
            If chkAvailRefs.Checked Then
                LoadEmps2Assign_Available()
            End If
        End If
        If bLoaded And bAssLoaded Then
            FindAssignment()            'does the assignment change after refreshing the screen information?
        End If

    End Sub

    '********************************************************************************************
    ' Find and Load the Assignment for the current Job and Employee
    ' If no Employee then find first one
    '********************************************************************************************
    Private Sub FindAssignment()
        If Not bAssLoaded Then Exit Sub
        Dim TmpA As clsAss = New clsAss
        TmpA.Employee_ID = Emp_ID
        TmpA.Job_ID = Job_ID
        If XJobs.oItems.Contains(Job_ID) Then
            TmpA.G = CType(XJobs.oItems(Job_ID), clsJob)
        End If
        TmpA.ItemID = TmpA.GetItemIDFromDB()
        If TmpA.ItemID > 0 Then
            TmpA.GetFromDB(TmpA.ID)
            LoadEmps2Assign_All()
            ' On a DropDownList combo box, setting Text selects the matching entry. That raises
            ' cmbItems_SelectedIndexChanged, which loads the existing assignment for this job and
            ' employee.
            cmbItems.Text = TmpA.Text
        Else
            ' This stops cmbItems_SelectedIndexChanged from calling LoadItem. That call would
            ' replace the job and employee the user just picked with the placeholder entry's
            ' values.
            bFindAssignment = True 'Lets cmbItems_SelectedIndexChanged() know that it is OK to change the contents of cmbBox
            cmbItems.SelectedIndex = 0           'Show the first item in the list
            ' There is no saved assignment for this job and employee pair. The unsaved TmpA
            ' becomes the current item, so LoadSet sees ItemID 0 and turns Save into Add.
            curItem = TmpA
            bFindAssignment = False
        End If
        LoadSet()
    End Sub

    '********************************************************************************************
    ' Show the Hourly Rate and Total Cost of Job from Pay Method preferences
    '********************************************************************************************
    Private Sub ShowCost()
        'Display the Hourly Rate and Total Cost 
        If Emp_ID > 0 And Not curEmp Is Nothing Then
            lblHourlyRate.Text = curItem.EmpHrlyRate.ToString("#####.00")
        End If

        ' Hourly mode needs an employee. For example, 7.5 hours x 20.00 gives 150.00. FlatRate
        ' shows the fee alone. Any other method adds the fee to the hourly part, so 50.00 + 150.00
        ' gives 200.00.
        Select Case DBPrefs.PayMethod     'Set the Pay Method from Preferences in Main DB
            Case "Hourly"                   'Depends on Hours Worked Only
                ' With no employee, the hourly case leaves the previous total in place. The "#"
                ' format drops a leading zero, so 0.5 shows as ".50".
                If Emp_ID > 0 And Not curEmp Is Nothing Then
                    lblTotalCost.Text = (CType(nudHoursWorked.Value, Double) * curItem.EmpHrlyRate).ToString("##########.00")
                End If
            Case "FlatRate"                 '(per Assignment)
                lblTotalCost.Text = (nudFlatRateFee.Value).ToString("##########.00")
            Case Else
                Dim D As Double = CType(nudFlatRateFee.Value, Double)
                If Emp_ID > 0 And Not curEmp Is Nothing Then
                    D = CType(nudFlatRateFee.Value, Double) + (CType(nudHoursWorked.Value, Double) * curItem.EmpHrlyRate).ToString("##########.00")
                End If
                lblTotalCost.Text = D.ToString("##########.00")
        End Select
    End Sub

    '********************************************************************************************
    ' Update the Total cost when the current Employee has a Hourly Wage
    '********************************************************************************************
    Private Sub nudHoursWorked_ValueChanged(ByVal sender As Object, ByVal ev As System.EventArgs) Handles nudHoursWorked.ValueChanged
        ShowCost()
    End Sub

    '********************************************************************************************
    ' Show the Total cost when Flat Rate Fee changes
    '********************************************************************************************
    Private Sub nudFlatRateFee_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFlatRateFee.ValueChanged
        ShowCost()
    End Sub

    Public Function EmailEmps(ByVal IEmailType As Integer) As Boolean
        Dim bSend As Boolean = True
        Dim bEmailSent As Boolean = False
        EmpsToMail.Clear()
        ' The email goes only to the employee on screen, who must have an email address.
        If XEmployees.FindItemWithText(cmbEmp.Text, E) And E.Email.Length > 0 Then
            EmpsToMail.Add(E)
        Else
            MessageBox.Show("Assigned Employee's Email Address not found.", "Employee is Unassigned or Missing Email Address", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            bSend = False
        End If
        If bSend Then
            bEmailSent = fMain.EmailEmpJob(EmpsToMail, G, IEmailType)
            ' The box reflects a successful send. SaveItem then stores it as NotfRef.
            If bEmailSent Then chkNRef1.Checked = True
        End If
        Return bEmailSent
    End Function

End Class
