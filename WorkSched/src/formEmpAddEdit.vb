' Windows form for adding, editing, browsing and deleting employee records one at a time, chosen
' from a combo list. The list is rebuilt from the rows of the grid on frmAll2. LoadItem copies a
' record into the controls and sets curItem. ChgItem compares the controls against that record,
' and AskSave runs ChkSave validation and then SaveItem, which writes the controls back and either
' saves an existing record or adds a new one. Unavailable days are kept as text entries in a
' listbox mirrored by bolded calendar dates; each day added is first checked by CancelUD against
' scheduled jobs, which can unassign the employee from them. Pictures are scaled to fit the
' picture box before being stored in the database.
Imports System.Globalization
Imports GenSubs

Public Class formEmpAddEdit
    Implements BaseItemAddEditForm
    ''' <summary>
    ''' Working employee record: LoadItem, LoadItems and SaveItem all reassign it, and ChgItem and
    ''' UpdateAssEmpHrlyRate read whatever it last held.
    ''' </summary>
    Private E As clsEmployee
    ''' <summary>
    ''' The record shown in the form; ItemID 0 marks the "(new)" entry that has not been added to
    ''' the database yet.
    ''' </summary>
    Private curItem As clsEmployee
    ''' <summary>
    ''' Date cursor shared by the calendar handlers that walk a selected date range one day at a
    ''' time.
    ''' </summary>
    Private dy As Date
    ''' <summary>
    ''' Declared without a type, so these flags are Object. bDaysChanged is set whenever the
    ''' unavailable-days list is edited and tells SaveItem to rewrite the employee's day list.
    ''' </summary>
    Private bDaysChanged
    ''' <summary>
    ''' Set by CancelUD when it unassigned the employee from at least one job.
    ''' </summary>
    Private bAsssRemoved
    ''' <summary>
    ''' Holds the result of the most recent CancelUD call made by the day buttons.
    ''' </summary>
    Private bCancel
    ''' <summary>
    ''' Raised only around the AskSave(True) calls in the close and drop-down handlers; AskSave's
    ''' own parameter of the same name shadows it.
    ''' </summary>
    Private bAskSave
    Private MenuType As String = "Employees"
    Private HourlyRate As Double

    Public Sub New()
        InitializeComponent()
        ' Lays out the button group for the initial client size before the form is first shown.
        Position()
    End Sub
    '---------------------------------------->Form

    Private Sub RefAddEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Position()
        HP.HelpNamespace = HelpFile

    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Passing False skips the confirmation prompt, but ChkSave validation still runs before
        ' anything is written.
        AskSave(False)
    End Sub
    Private Sub cmbRefs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItems.SelectedIndexChanged
        ' The combo holds display text, so the record is looked up by that text rather than by ID.
        LoadItem(Me.cmbItems.SelectedItem)
    End Sub
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextItem()
    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub
    Private Sub RefAddEdit_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Position()
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub
    ''' <summary>
    ''' The form is hidden and kept for reuse. Only when gClosing is set, or when it is shown modally
    ''' (Mono enables the windows a dialog disabled only once it closes), does the close go through.
    ''' </summary>
    Private Sub RefAddEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Hide()
        If Not gClosing And Not Modal Then e.Cancel = True
    End Sub
    Private Sub RefAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Re-read on every activation so a change to the team preference made elsewhere takes
        ' effect the next time the form comes forward.
        cmbTeam.Enabled = DBPrefs.bEnableTeams
        chkRemoveFromNonPrimaryTeams.Enabled = DBPrefs.bEnableTeams
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The save prompt appears only when something differs from the loaded record; the user may
        ' decline, and the form hides either way.
        If Me.ChgItem() Then
            bAskSave = True
            Me.AskSave(True)
            bAskSave = False
        End If
        Me.Hide()
    End Sub
    Private Sub cmbRefs_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItems.DropDown
        ' Prompting before the list opens keeps unsaved edits from being lost when another
        ' employee is picked and LoadItem overwrites the controls.
        If Me.ChgItem() Then
            bAskSave = True
            Me.AskSave(True)
            bAskSave = False
        End If
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Employees")
    End Sub
    '========================================>Form

    '----------------------------------------> Interface Functions
    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        LoadItems()
        XTeams.LoadComboWithItems(Me.cmbTeam, False)
        dateStart.CustomFormat = Pref.Display_mmddyy
    End Sub
    ''' <summary>
    ''' Collects every problem into Msg and returns False if any check fails. The first loop calls
    ''' CancelUD for each listed day, so validation can itself prompt the user and unassign jobs.
    ''' Apostrophes are stripped from the name boxes while failing, so a second attempt passes that
    ''' check. The duplicate check treats any existing match as a clash for a new entry, but only a
    ''' different record for an existing one. The character loop stops at the first offending
    ''' character, so at most one of its three messages is added.
    ''' </summary>
    Public Function ChkSave(ByRef Msg As String) As Boolean Implements BaseItemAddEditForm.ChkSave
        ChkSave = True
        Msg = ""
        Dim RefFound As clsEmployee = Nothing
        Dim UADay As clsEmployee.clsUADay
        For i = 0 To Me.lbUnavlDays.Items.Count - 1
            UADay = New clsEmployee.clsUADay
            Me.GetUADate(Me.lbUnavlDays.Items(i).ToString, UADay, False)
            If CancelUD(UADay) Then
                ChkSave = False
                Msg = Msg & Me.txtFirstname.Text & " " & Me.txtLastname.Text & " has Jobs scheduled on some selected Unavailable days." & vbNewLine & "Change his Unavailable days or his Scheduled Jobs to make these changes." & vbNewLine & vbNewLine & "These changes were not written to the database." & vbNewLine & vbNewLine
            End If
        Next

        'Cannot have name (new)
        'If the user is trying to save firstname (new), display save message.
        If ChkSave And Me.txtFirstname.Text.ToLower = "(new)" Then
            Msg = Msg & "Firstname cannot be '(new)'." & vbNewLine & vbNewLine
            ChkSave = False
        End If

        If Me.txtFirstname.Text.Contains("'") Or Me.txtLastname.Text.Contains("'") Then
            Msg = Msg & "Names cannot be have an apostraphy(')." & vbNewLine & "Apostraphy was removed." & vbNewLine
            Me.txtFirstname.Text = Me.txtFirstname.Text.Replace("'", "")
            Me.txtLastname.Text = Me.txtLastname.Text.Replace("'", "")
            ChkSave = False
        End If
        Dim str As String
        ' Builds the "Lastname, Firstname" text that FindItemWithText matches against existing
        ' employees.
        str = Me.txtLastname.Text & ", " & Me.txtFirstname.Text
        If XEmployees.FindItemWithText(str, RefFound) AndAlso _
            (Me.curItem.ItemID = 0 Or (Me.curItem.ID > 0 And RefFound.ID > 0 And RefFound.ID <> Me.curItem.ItemID)) Then
            Msg = Msg & str & " already Exists." & vbNewLine
            ChkSave = False
        End If

        'Check Password for invalid characters
        For i = 0 To strPasswordChk.Length - 1
            If Me.txtPassword.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                ChkSave = False
                Msg = Msg & "Password cannot contain any one of the following characters: " & strPasswordChk & vbNewLine
                Exit For
            End If
            If Me.txtFirstname.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                ChkSave = False
                Msg = Msg & "FirstName cannot contain any one of the following characters: " & strPasswordChk & vbNewLine
                Exit For
            End If
            If Me.txtLastname.Text.Contains(strPasswordChk.Substring(i, 1)) Then
                ChkSave = False
                Msg = Msg & "Lastname cannot contain any one of the following characters: " & strPasswordChk & vbNewLine
                Exit For
            End If
        Next
        If Not IsNumeric(Me.txtFeesOwed.Text) Then
            ChkSave = False
            Msg = Msg & "Fees Owed is not Numeric." & vbNewLine
        End If
        If Not IsNumeric(Me.txtFeesDue.Text) Then
            ChkSave = False
            Msg = Msg & "Fees Due is not Numeric." & vbNewLine
        End If
        If Not IsNumeric(Me.txtMeetingsAttended.Text) Then
            ChkSave = False
            Msg = Msg & "Meetings Attended is not Numeric." & vbNewLine
        End If

    End Function
    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        ' The "Add" caption is how the form marks a new entry; a fresh clsEmployee replaces the
        ' "(new)" entry so that entry itself is never overwritten.
        If Me.cmdSave.Text = "Add" Then curItem = New clsEmployee

        E = curItem ' - just this Sub
        ' blnTitlesChanged and, below, bHourlyRateChanged are flags kept outside this form; they
        ' are set here before the new values overwrite the old ones.
        If E.Firstname <> Me.txtFirstname.Text Or E.Lastname <> Me.txtLastname.Text Then blnTitlesChanged = True
        E.Firstname = Me.txtFirstname.Text
        E.Lastname = Me.txtLastname.Text
        E.StreetAddr = Me.txtStreetAddr.Text
        E.City = Me.txtCity.Text
        E.State = Me.txtState.Text
        E.Zip = Me.txtZip.Text
        E.HomePhone = Me.txtHomePhone.Text
        E.WorkPhone = Me.txtWorkPhone.Text
        E.CellPhone = Me.txtCellPhone.Text
        E.Email = Me.txtEmail.Text
        E.StartDate = Me.dateStart.Value

        ' Yes/no fields are stored as "Y" or "N" strings, defaulting to "N" unless the box is
        ' checked.
        E.ActiveFlag = "N"
        If Me.chkActive.Checked Then E.ActiveFlag = "Y"
        E.Clss = Me.txtClass.Text

        E.DuesPaid = "N"
        If Me.chkDuesPaid.Checked Then E.DuesPaid = "Y"

        If E.HourlyRate <> Me.nudHourlyRate.Value Then bHourlyRateChanged = True
        E.HourlyRate = Me.nudHourlyRate.Value.ToString

        ' Each numeric conversion that fails shows its own message and returns False before
        ' anything is written to the database.
        Try
            E.FeesOwed = CType(Me.txtFeesOwed.Text, Double)
        Catch ex As Exception
            MessageBox.Show("Fees Owed must be only numeric." & vbNewLine & ex.Message, "Fees Owed conversion.", _
              MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Try
            E.FeesDue = CType(Me.txtFeesDue.Text, Double)
        Catch ex As Exception
            MessageBox.Show("Fees Due must be only numeric." & vbNewLine & ex.Message, "Fees Due conversion.", _
              MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        E.MeetingsAttended = 0
        If IsNumeric(Me.txtMeetingsAttended.Text) Then
            E.MeetingsAttended = System.Convert.ToInt32(Me.txtMeetingsAttended.Text)
        Else
            MessageBox.Show("Number of Meetings Attended must be only numeric.", "Meetings Attended conversion.", _
              MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        E.InternetDisplayPrivilege = Me.GetScreenDisplay_Priv
        E.Password = Me.txtPassword.Text

        E.TimeAvailable = Me.dtTimeAvailable.Text
        ' The team named in the combo is looked up by its text, and its ItemID becomes the
        ' employee's primary team.
        XTeams.FindItemWithText(Me.cmbTeam.Text, T)
        E.PrimaryTeam_ID = T.ItemID
        E.bRemoveFromOtherTeams = Me.chkRemoveFromNonPrimaryTeams.Checked

        'Update UnAvailableDays if changed
        If bDaysChanged Then
            E.UnAvailableDays.Clear()
            Dim UADay As clsEmployee.clsUADay
            For i = 0 To Me.lbUnavlDays.Items.Count - 1
                UADay = New clsEmployee.clsUADay
                Me.GetUADate(Me.lbUnavlDays.Items(i).ToString, UADay, False)
                E.UnAvailableDays.Add(UADay)
            Next
        End If

        ' Saving an existing record writes it, pushes a changed hourly rate onto current and
        ' future assignments, then refreshes the shared tables.
        If Me.cmdSave.Text = "Save" Then
            E.SavetoDB()
            If bHourlyRateChanged Then UpdateAssEmpHrlyRate(E.HourlyRate)
            frmAll2.InitItemsTables()
            SB.Panels(0).Text = E.Text & " saved."
            MessageBox.Show(E.Text & " saved.", "Employee Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Adding is allowed unless the limited flag is on and the employee count is over
            ' LimMax. After oAdd, curItem points at entry 0 of oItems, the same entry LoadItems
            ' places first in the list.
            If Not bLimitedVersion Or XEmployees.oItems.Count <= XEmployees.LimMax Then
                E.AddtoDB(False, True)
                XEmployees.oAdd(E)
                Me.curItem = XEmployees.oItems(0)
                frmAll2.InitItemsTables()
                SB.Panels(0).Text = E.Text & " added."
                MessageBox.Show(E.Text & " added.", "Employee Added", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf bLimitedVersion Then
                MessageBox.Show("Maximum Employees allowed in the Limited version: " & XEmployees.LimMax.ToString, "Limited Version Maximum Employees Exceeded.", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        ' Rebuilding the list reselects curItem, which raises SelectedIndexChanged and reloads the
        ' controls from the stored record.
        LoadItems()
        Return True
    End Function
    ''' <summary>
    ''' Copies a new hourly rate onto this employee's assignments whose job ends today or later,
    ''' limited to the current Cmp_ID. It reads E.ID, so it relies on E being the record SaveItem
    ''' just wrote. The rate is formatted with the invariant culture so the SQL always gets a period
    ''' as decimal separator, e.g. 12.5 rather than "12,5".
    ''' </summary>
    Public Sub UpdateAssEmpHrlyRate(ByVal newEmpHrlyRate As Double)
        Try
            ' SQL Server takes the join in an UPDATE ... FROM clause with the alias as target; the
            ' other branch puts the join directly after UPDATE.
            If Dbo.bIsDbSqlServer Then
                Sql = "Update A Set EmpHrlyRate =" & newEmpHrlyRate.ToString(CultureInfo.InvariantCulture) & " From WS_Assignments A left join  WS_Jobs J on J.Job_ID=A.Job_ID  " & _
                      "Where Employee_ID=" & E.ID.ToString & " and JobEndDate>=" & Dbo.SqlDate(Now.Date) & "  and A.Cmp_ID=" & Cmp_ID.ToString
            Else
                Sql = "UPDATE WS_Assignments A left join  WS_Jobs J on J.Job_ID=A.Job_ID  " & _
                      "Set A.EmpHrlyRate=" & newEmpHrlyRate.ToString(CultureInfo.InvariantCulture) & " " & _
                      "Where Employee_ID=" & E.ID.ToString & " and JobEndDate>=" & Dbo.SqlDate(Now.Date) & "  and A.Cmp_ID=" & Cmp_ID.ToString
            End If
            Dbo.GenNonQuerySql(Sql)
            ' Setting these flags and rebuilding the tables lets other views notice the changed
            ' assignments.
            blnAsssChanged = True : blnEmpsChanged = True
            frmAll2.InitItemsTables()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills every control from the employee whose display text is Name, then sets curItem and
    ''' rebuilds the unavailable-days list and calendar. The "(new)" first name switches the form
    ''' into add mode, where no days are loaded.
    ''' </summary>
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        Dim tempstr As String = ""
        Dim UADay As clsEmployee.clsUADay

        XEmployees.FindItemWithText(Name, E)

        Me.txtFirstname.Text = E.Firstname
        Me.txtLastname.Text = E.Lastname
        Me.txtStreetAddr.Text = E.StreetAddr
        Me.txtCity.Text = E.City
        Me.txtState.Text = E.State
        Me.txtZip.Text = E.Zip
        Me.txtHomePhone.Text = E.HomePhone
        Me.txtWorkPhone.Text = E.WorkPhone
        Me.txtCellPhone.Text = E.CellPhone
        Me.txtEmail.Text = E.Email
        Me.dateStart.Value = E.StartDate
        ' A last-login date more than 100 years back is treated as never logged in; otherwise date
        ' and time are shown, e.g. "... 09:05 PM".
        Me.lblLastLogin.Text = IIf(E.LastLoginDate < Now.AddYears(-100), "None", E.LastLoginDate.ToString(Pref.Display_mmddyy) & " " & E.LastLoginDate.ToString("hh:mm tt"))
        Me.lblLastLogin.Visible = True : Me.lblLastLoginLabel.Visible = True
        Me.chkActive.Checked = CheckL(E.ActiveFlag, "Y")
        Me.txtClass.Text = E.Clss
        Me.chkDuesPaid.Checked = CheckL(E.DuesPaid, "Y")
        Me.txtFeesOwed.Text = FormatNumber(E.FeesOwed, 2)
        Me.txtFeesDue.Text = FormatNumber(E.FeesDue, 2)
        Me.txtMeetingsAttended.Text = E.MeetingsAttended.ToString

        ' Codes 1 to 4 map to the four radio buttons; any other value falls back to 1, matching
        ' GetScreenDisplay_Priv's default.
        Select Case E.InternetDisplayPrivilege
            Case 1 : Me.rbSelf.Checked = True
            Case 2 : Me.rbSelfSchs.Checked = True
            Case 3 : Me.rbRefsSchs.Checked = True
            Case 4 : Me.rbAssigner.Checked = True
            Case Else : Me.rbSelf.Checked = True
        End Select
        Me.txtPassword.Text = E.Password
        ' An empty time defaults to midnight. The time text is joined to today's date only so it
        ' parses as a Date; the date part is not used.
        If E.TimeAvailable.Length = 0 Then E.TimeAvailable = "12:00 AM"
        Me.dtTimeAvailable.Value = CType(Date.Today.ToShortDateString & " " & E.TimeAvailable, Date)

        pbPicture.Image = Dbo.GetImageFromDatabase(E.ItemID)
        nudHourlyRate.Value = CType(E.HourlyRate, Decimal)

        ' A primary team ID not found among the loaded teams is reset to 0, and the team combo
        ' then falls back to its first entry.
        T = New clsTeam
        If XTeams.oItems.Contains(E.PrimaryTeam_ID) Then
            T = XTeams.oItems.Item(E.PrimaryTeam_ID)
        Else
            E.PrimaryTeam_ID = 0
        End If

        If Me.cmbTeam.Items.Count > 0 Then
            If T.ItemID = 0 Then
                Me.cmbTeam.SelectedIndex = 0
            Else
                Me.cmbTeam.Text = T.Text
            End If
        End If

        ' curItem changes only after the controls are filled, so code reading curItem meanwhile
        ' still sees the previous record.
        Me.curItem = E ' - just this Sub

        ' Both views of the day list are cleared first so days from the previously shown employee
        ' don't carry over.
        Me.calUA.RemoveAllBoldedDates()
        Me.lbUnavlDays.Items.Clear()

        If E.Firstname = "(new)" Then
            Me.cmdSave.Text = "Add" : Me.chkActive.Checked = True
            ToolTip1.SetToolTip(Me.cmdSave, "Add this Employee")
            Me.SB.Panels(0).Text = "Add " & Me.curItem.Text
        Else
            Me.cmdSave.Text = "Save"
            E.GetUnAvailableDays()
            For Each UADay In E.UnAvailableDays
                Me.calUA.AddBoldedDate(UADay.dtUADate)
                tempstr = UADay.ToText()
                Me.lbUnavlDays.Items.Add(tempstr)
            Next
            ToolTip1.SetToolTip(Me.cmdSave, "Save this Employee")
            ' Shows position as index/total. Because index 0 is the "(new)" entry, the third of
            ' ten employees reads "(3/10)".
            Me.SB.Panels(0).Text = "Edit: " & Me.curItem.Text & " (" & Me.cmbItems.SelectedIndex & "/" & Me.cmbItems.Items.Count - 1 & ")"
        End If
        Me.calUA.UpdateBoldedDates()

        ' The list now matches the stored record, so any earlier edit flag is dropped.
        bDaysChanged = False
        Me.txtFirstname.Focus()

    End Sub
    ''' <summary>
    ''' Returns the privilege code for the checked radio button, 1 to 4, or 1 when none is checked.
    ''' </summary>
    Public Function GetScreenDisplay_Priv() As Integer
        If Me.rbSelf.Checked Then
            Return 1
        ElseIf Me.rbSelfSchs.Checked Then
            Return 2
        ElseIf Me.rbRefsSchs.Checked Then
            Return 3
        ElseIf Me.rbAssigner.Checked Then
            Return 4
        End If
        Return 1
    End Function
    ''' <summary>
    ''' Rebuilds the combo from the grid on frmAll2, so list order and filtering follow the grid.
    ''' bInGrid is cleared on every employee and then set only for those in a grid row, whose first
    ''' cell holds the employee key. The entry at key 0 always goes first.
    ''' </summary>
    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        Dim de As DictionaryEntry

        For Each de In XEmployees.oItems
            E = de.Value
            E.bInGrid = False
        Next

        Me.cmbItems.Items.Clear()
        Me.cmbItems.Items.Add(XEmployees.oItems.Item(0).Text)
        For Each R As DataGridViewRow In frmAll2.DGRefs.Rows
            Me.E = XEmployees.oItems.Item(CInt(R.Cells(0).Value))
            E.bInGrid = True
            cmbItems.Items.Add(Me.E.Text)
        Next

        ' FindStringExact must return above 0 because index 0 is the "(new)" entry; a current
        ' record that has been deleted or filtered out of the grid falls back to that entry.
        ' Either assignment raises SelectedIndexChanged, which loads the item.
        If Me.curItem Is Nothing Or cmbItems.Items.Count <= 1 Then
            Me.cmbItems.SelectedIndex = 0 ' initialize if no items in List.
        Else
            Me.E = XEmployees.oItems.Item(Me.curItem.ItemID)
            If Me.cmbItems.FindStringExact(Me.curItem.Text) > 0 Then
                Me.cmbItems.SelectedItem = Me.curItem.Text
            Else
                Me.cmbItems.SelectedIndex = 0 '- initialize if problems (deleted last item).
            End If

        End If

        bDaysChanged = False
    End Sub
    '========================================> Interface Functions

    '----------------------------------------> Private Functions
    Private Sub Position()
        ' The button group is placed three button-heights above the bottom and centred: for a
        ' 400-high client and 23-high buttons, Top is 331. Integer division keeps Left whole.
        grpBtn.Top = Me.ClientSize.Height - (cmdSave.Height * 3)
        grpBtn.Left = (Me.ClientSize.Width - Me.grpBtn.Width) \ 2
    End Sub
    '========================================<Private Functions

    '----------------------------------------> Standard Procedures
    Public Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        ChgItem = False
        If E.Firstname <> Me.txtFirstname.Text Then ChgItem = True
        If E.Lastname <> Me.txtLastname.Text Then ChgItem = True
        If Me.txtFirstname.Text.ToLower <> "(new)" And Me.txtLastname.Text.Length > 0 Then
            If E.StreetAddr <> Me.txtStreetAddr.Text Then ChgItem = True
            If E.City <> Me.txtCity.Text Then ChgItem = True
            If E.State <> Me.txtState.Text Then ChgItem = True
            If E.Zip <> Me.txtZip.Text Then ChgItem = True
            If E.HomePhone <> Me.txtHomePhone.Text Then ChgItem = True
            If E.WorkPhone <> Me.txtWorkPhone.Text Then ChgItem = True
            If E.CellPhone <> Me.txtCellPhone.Text Then ChgItem = True
            If E.Email <> Me.txtEmail.Text Then ChgItem = True
            If E.StartDate <> Me.dateStart.Value Then ChgItem = True
            If CheckL(E.ActiveFlag, "N") And Me.chkActive.Checked Then ChgItem = True
            If CheckL(E.ActiveFlag, "Y") And Not Me.chkActive.Checked Then ChgItem = True
            If E.Clss <> Me.txtClass.Text Then ChgItem = True
            If CheckL(E.DuesPaid, "N") And Me.chkDuesPaid.Checked Then ChgItem = True
            If CheckL(E.DuesPaid, "Y") And Not Me.chkDuesPaid.Checked Then ChgItem = True
            Try
                If E.FeesOwed <> CType(Me.txtFeesOwed.Text, Double) Then ChgItem = True
                If E.FeesDue <> CType(Me.txtFeesDue.Text, Double) Then ChgItem = True
                If E.MeetingsAttended <> System.Convert.ToInt32(Me.txtMeetingsAttended.Text) Then ChgItem = True
            Catch
                ChgItem = True
            End Try
            If E.InternetDisplayPrivilege <> Me.GetScreenDisplay_Priv Then ChgItem = True
            If E.Password <> Me.txtPassword.Text Then ChgItem = True
            If bDaysChanged Then ChgItem = True
            ' The stored time is compared with the picker's displayed text, so both must use the
            ' same time format to match.
            If E.TimeAvailable <> Me.dtTimeAvailable.Text Then ChgItem = True
            If E.HourlyRate <> Me.nudHourlyRate.Value Then ChgItem = True
            XTeams.FindItemWithText(Me.cmbTeam.Text, T)
            If E.PrimaryTeam_ID <> T.ItemID Then ChgItem = True

        End If
    End Function
    ''' <summary>
    ''' Returns True when an unavailable day must not be added because the employee has jobs
    ''' starting in it and the user keeps them. A full day is checked from its midnight to the next
    ''' midnight. BETWEEN is inclusive, so a job starting exactly at the next midnight also counts.
    ''' Answering Yes unassigns every matching job and returns False so the day can be added. No and
    ''' Cancel both return True.
    ''' </summary>
    Public Function CancelUD(ByVal UADay As clsEmployee.clsUADay) As Boolean
        Dim dtstart As Date
        Dim dtend As Date
        Dim iAnswer As DialogResult
        Dim iAssID As Integer
        Dim iCount As Integer = 0

        Dim Assgn As New clsAss
        CancelUD = False
        ' An employee not yet saved has no jobs: ID 0 would match the unassigned ones.
        If Me.curItem.ItemID = 0 Then Return False

        If UADay.IPartialDay = 1 Then
            dtstart = UADay.dtStart
            dtend = UADay.dtEnd
        Else
            dtstart = UADay.dtUADate
            dtend = dtstart.AddDays(1)
        End If

        Sql = "Select * from WS_Assignments Left Join WS_Jobs on WS_Assignments.Job_ID=WS_Jobs.Job_ID where WS_Assignments.Employee_ID=" & Me.curItem.ItemID & _
             " and WS_Jobs.JobStartDate between " & Dbo.SqlDateTime(dtstart) & " and " & Dbo.SqlDateTime(dtend)
        i = 4
        Try
            Dr2 = Dbo.GenGetReader(Sql)
        Catch ex As Exception
            MessageBox.Show("Unable to check Jobs Dates in Employee Sched Database." & vbNewLine & "Database may be in Edit mode, or" & vbNewLine & "Database may not be a Work Scheduler Database.", "Database UnAvailableDays Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' GenGetReader shows the error itself and gives Nothing, so the day is refused then too.
        If Dr2 Is Nothing Then Return True

        If Dr2.HasRows Then  ' Cannot set Available Day - he has a Job!
            If UADay.IPartialDay = 0 Then
                iAnswer = MessageBox.Show(Me.txtFirstname.Text & " " & Me.txtLastname.Text & " has Jobs scheduled on " & UADay.dtUADate.ToString("d") & "." & _
                    vbNewLine & "Do you want to remove him from those Jobs?", _
                    "Jobs Scheduled " & UADay.dtUADate.ToString("d"), _
                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            Else
                iAnswer = MessageBox.Show(Me.txtFirstname.Text & " " & Me.txtLastname.Text & " has Jobs scheduled on " & UADay.dtUADate.ToString("d") & vbNewLine & _
                                          "between " & dtstart.ToString("hh:mm tt") & " and " & dtend.ToString("hh:mm tt") & "." & _
                                          vbNewLine & vbNewLine & "Do you want to remove him from those Jobs?", "Jobs Scheduled " & UADay.dtUADate.ToString("d"), _
                                            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
            End If
            If iAnswer = DialogResult.Cancel Then
                CancelUD = True
            ElseIf iAnswer = DialogResult.Yes Then
                ' Each assignment is reloaded by its ID and saved with Employee_ID 0, so the job
                ' stays but nobody is assigned to it.
                Do While (Dr2.Read())
                    iAssID = CInt(Dr2("Assign_ID"))
                    Assgn.GetFromDB(iAssID)
                    Assgn.Employee_ID = 0
                    Assgn.SavetoDB()
                    iCount += 1
                    bAsssRemoved = True
                Loop
                If iCount > 0 Then
                    MessageBox.Show(Me.txtFirstname.Text & " " & Me.txtLastname.Text & " removed from " & iCount.ToString & " Jobs.", "Employee removed from Jobs.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmAll2.InitItemsTables()
                End If
                CancelUD = False
            ElseIf iAnswer = DialogResult.No Then
                CancelUD = True
            End If
        End If
        ' The reader is closed on every path that got one, whether or not rows were found.
        Dr2.Close()
    End Function
    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        ' Clearing curItem makes the following LoadItems select the "(new)" entry.
        XEmployees.Remove(curItem.ID)
        curItem = Nothing
        frmAll2.InitItemsTables()
        LoadItems()
    End Sub
    ''' <summary>
    ''' The prompt wording follows the button caption: "Save" for an existing record, "Add" for a
    ''' new one. Declining returns False without validating. A successful add selects index 0 again,
    ''' which loads the "(new)" entry ready for another employee.
    ''' </summary>
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        Dim bRet As Boolean

        If bAskSave Then
            If Me.cmdSave.Text = "Save" Then
                bRet = (MessageBox.Show("Save the changes to " & curItem.Text & "?", "Save changes?", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            Else
                bRet = (MessageBox.Show("Add the " & GSubs.Sing(Me.MenuType) & ": " & curItem.Text & "?", "Add the " & GSubs.Sing(Me.MenuType) & "?", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            End If
            If Not bRet Then Return False
        End If

        If ChkSave(Msg) Then
            If SaveItem() Then
                If Me.cmdSave.Text = "Add" Then Me.cmbItems.SelectedIndex = 0
                Return True
            End If

            Return False
        Else
            MessageBox.Show(GSubs.Sing(Me.MenuType) & " cannot be Saved: " & vbNewLine & Msg, GSubs.Sing(Me.MenuType) & " Not Saved.", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function
    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete

        'This cannot be done while being added
        If Me.curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " & GSubs.Sing(Me.MenuType) & ".", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' IsOkToRemoveFromDB(True) decides whether the delete goes ahead; when it returns False
        ' nothing is removed.
        If Me.curItem.IsOkToRemoveFromDB(True) Then
            Me.DeleteItem()
        End If

    End Sub
    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        ' Unsaved edits are offered for saving before moving on, and the move happens whether the
        ' user accepts or not.
        If Me.ChgItem Then Me.AskSave(True)
        If Me.cmbItems.SelectedIndex < Me.cmbItems.Items.Count - 1 Then
            Me.cmbItems.SelectedIndex += 1
            LoadItem(Me.cmbItems.Text)
        Else
            MessageBox.Show("That's the last one.")
        End If
    End Sub
    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If Me.ChgItem Then Me.AskSave(True)
        If Me.cmbItems.SelectedIndex > 0 Then
            Me.cmbItems.SelectedIndex -= 1
            LoadItem(Me.cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub
    ''' <summary>
    ''' Get returns the shown employee's key. Set shows the employee with that key. When the combo
    ''' already shows that text, assigning SelectedItem would not raise SelectedIndexChanged, so the
    ''' item is loaded directly.
    ''' </summary>
    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            Return Me.curItem.ItemID
        End Get
        Set(ByVal Value As Integer)
            Me.curItem = XEmployees.oItems.Item(Value)
            If Me.cmbItems.SelectedItem <> Me.curItem.Text Then
                Me.cmbItems.SelectedItem = Me.curItem.Text
            Else
                LoadItem(Me.curItem.Text)
            End If
        End Set
    End Property
    '======================================>Standard Procedures

    '-----------------------------------------> Picture
    Private Sub btnPictureBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPictureBrowse.Click
        Dim strPath As String = ""
        Dim strFile As String = ""

        GSubs.GetFileName(strPath, strFile, "Select the Picture File.", _
             "jpg Files (*.jpg)|*.jpg|All Files (*.*)|*.*")
        ' Nothing happens when the file dialog returns an empty file name.
        If strFile.Length > 0 Then UploadPicture(strPath, strFile, Me.curItem.ItemID)

    End Sub
    ''' <summary>
    ''' Scales the picture to fit the picture box while keeping its shape, then stores it for the
    ''' employee. With a 100x150 box and a 400x300 image, cy becomes 150 * 0.75 / 1.5 = 75, giving
    ''' 100x75. A 200x600 image gives cx = 100 * 1.5 / 3 = 50, so 50x150. The source image is
    ''' disposed right after drawing, and the bitmap in Finally after storing.
    ''' </summary>
    Public Sub UploadPicture(ByVal strFldr As String, ByVal FileName As String, ByVal Employee_ID As Integer)
        Dim strImageFile As String
        Dim img As System.Drawing.Image
        Dim cx As Integer = pbPicture.Width
        Dim cy As Integer = pbPicture.Height

        strImageFile = strFldr & FileName

        If System.IO.File.Exists(strImageFile) Then
            img = System.Drawing.Image.FromFile(strImageFile)
            Dim fAspect As Double = CType(img.Height, Double) / CType(img.Width, Double)
            Dim fCtl As Double = CType(pbPicture.Height, Double) / CType(pbPicture.Width, Double)
            If fAspect > fCtl Then
                cx = cx * (fCtl / fAspect)
            Else
                cy = cy * (fAspect / fCtl)
            End If
            Dim bmp As New System.Drawing.Bitmap(cx, cy)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(img, 0, 0, cx, cy)
            g.Dispose()
            img.Dispose()

            Try
                If NoWrite() Then Exit Sub
                SavePicture(bmp, Employee_ID)
            Catch ex As Exception
                MessageBox.Show("An Error Occured: " & ex.Message)
            Finally
                bmp.Dispose()
            End Try
        End If
    End Sub
    Public Sub RemovePicture(ByVal Employee_ID As Integer)
        ' Removing stores the picture box's InitialImage in the database in place of the
        ' employee's picture, then shows what was stored.
        SavePicture(pbPicture.InitialImage, Employee_ID)
        pbPicture.Image = Dbo.GetImageFromDatabase(Employee_ID)
    End Sub
    'Load to DB
    Public Sub SavePicture(ByVal Img As System.Drawing.Image, ByVal Emp_ID As Integer)

        If Emp_ID = 0 Then
            MessageBox.Show("Employee must first be saved before picture is added.")
            Exit Sub
        End If
        If NoWrite() Then Exit Sub ' Don't write to read only files.

        Dbo.SaveImageToDatabase(Img, Me.curItem.ItemID)
        pbPicture.Image = Dbo.GetImageFromDatabase(Emp_ID)

    End Sub
    Private Sub btnPictureClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPictureClear.Click
        If MessageBox.Show("Do you want to Remove Picture?", "Remove Picture?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RemovePicture(Me.curItem.ItemID)
        End If
    End Sub
    '========================================> Picture

    '----------------------------------------> Unavailable Days

    Private Sub lbUnavlDays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbUnavlDays.Click
        ' Clicking an entry moves the calendar to its date; for partial days GetUADate also sets
        ' the two time pickers.
        Dim UADay As New clsEmployee.clsUADay

        Try
            If Me.lbUnavlDays.SelectedItem.ToString.Length > 0 Then
                GetUADate(Me.lbUnavlDays.SelectedItem.ToString, UADay, True)
                Me.calUA.SetDate(UADay.dtUADate)
            End If
        Catch ex As Exception
            'Nothing selected because User just entered the form.
        End Try
    End Sub
    ''' <summary>
    ''' Parses one listbox entry into UADay. An entry without a space is a full day. Otherwise the
    ''' text is "date start-end", e.g. "D 09:00 AM-11:30 AM", split at the first space and then the
    ''' dash, with times read as "hh:mm tt". Returns True only for a partial day. When no dash is
    ''' found it returns False without filling UADay. The invariant culture keeps the AM/PM markers
    ''' fixed whatever the system locale.
    ''' </summary>
    Public Function GetUADate(ByRef UAstr As String, ByRef UADay As clsEmployee.clsUADay, ByVal bSetControls As Boolean) As Boolean
        Dim tmeStart As String = ""
        Dim tmeEnd As String = ""
        Dim idx As Integer = UAstr.IndexOf(" ")
        If idx < 0 Then ' UAstr = "1/1/2012"
            UADay.IPartialDay = 0
            UADay.dtUADate = Date.ParseExact(UAstr, Pref.Display_mmddyy, DateTimeFormatInfo.InvariantInfo)
            ' A full day carries its date in start and end as well, so code reading dtStart or
            ' dtEnd still gets a value.
            UADay.dtStart = UADay.dtUADate
            UADay.dtEnd = UADay.dtUADate
            Return False  'not partial day.
        End If

        'UAstr = "date time-time am(pm)"  Get the date alone.

        Dim strDate As String = UAstr.Substring(0, idx)
        'strTimeRng = "time-time am(pm)" = time in time out
        Dim strTimeRng As String = UAstr.Substring(idx).Trim
        idx = strTimeRng.IndexOf("-")
        If idx < 0 Then Return False

        tmeStart = strTimeRng.Substring(0, idx)
        If strTimeRng.Length > idx Then tmeEnd = strTimeRng.Substring(idx + 1).Trim
        UADay.IPartialDay = 1
        UADay.dtUADate = Date.ParseExact(strDate, Pref.Display_mmddyy, DateTimeFormatInfo.InvariantInfo)
        UADay.dtStart = Date.ParseExact(strDate & " " & tmeStart, Pref.Display_mmddyy & " hh:mm tt", DateTimeFormatInfo.InvariantInfo)
        UADay.dtEnd = Date.ParseExact(strDate & " " & tmeEnd, Pref.Display_mmddyy & " hh:mm tt", DateTimeFormatInfo.InvariantInfo)
        If bSetControls Then
            dtUAStartTime.Value = UADay.dtStart
            dtUAEndTime.Value = UADay.dtEnd
        End If
        Return True 'is partial day.

    End Function
    ''' <summary>
    ''' Rewrites UAstr as its date part plus the two time pickers' text, e.g. "D 09:00 AM-11:30 AM";
    ''' the three date parameters are neither read nor set.
    ''' </summary>
    Public Function SetDateParts(ByRef UAstr As String, ByRef dtChk As Date, ByRef dtStart As Date, ByRef dtEnd As Date) As Boolean
        ' update listbox values from dateparts.

        Dim idx As Integer = UAstr.IndexOf(" ")
        Dim strDate As String
        If idx < 0 Then
            strDate = UAstr
        Else
            strDate = UAstr.Substring(0, idx)
        End If
        UAstr = strDate & " " & Me.dtUAStartTime.Text & "-" & dtUAEndTime.Text

        Return True

    End Function
    Private Sub btnPartialDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartialDay.Click
        'Add Day into listbox1 (or update if already there).

        Dim indx As Integer = Me.lbUnavlDays.SelectedIndex

        ' Start after end is refused; equal times are let through.
        If Me.dtUAStartTime.Value > Me.dtUAEndTime.Value Then
            MessageBox.Show("Start Time must be before End Time.", "Time Range is invalid.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Me.calUA.SelectionRange Is Nothing Then
            MessageBox.Show("Select Calendar Day to add as a Partial Unavailable Day.")
            Exit Sub
        End If

        ' The pickers carry the selected day's date, set in calUA_DateSelected, so dtStart and
        ' dtEnd hold full date and time values for the job query.
        Dim UADay As New clsEmployee.clsUADay
        UADay.dtUADate = Me.calUA.SelectionRange.Start
        UADay.IPartialDay = 1
        UADay.dtStart = Me.dtUAStartTime.Value
        UADay.dtEnd = Me.dtUAEndTime.Value

        bAsssRemoved = False
        bCancel = CancelUD(UADay)
        If Not bCancel Then
            Me.InsertUADay(UADay)
            bDaysChanged = True
            Me.calUA.UpdateBoldedDates()
        End If

    End Sub
    Private Sub calUA_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles calUA.DateSelected
        Dim strDate As String

        ' Clearing the selection first leaves only the entries that match the chosen dates
        ' selected.
        Me.lbUnavlDays.SelectedItem = Nothing

        dy = Me.calUA.SelectionRange.Start
        Do While dy <= Me.calUA.SelectionRange.End
            strDate = dy.ToString(Pref.Display_mmddyy)
            ' The pickers move to each day in turn while keeping their time of day; after a
            ' multi-day range they end on the last day.
            Me.dtUAStartTime.Value = dy + Me.dtUAStartTime.Value.TimeOfDay
            Me.dtUAEndTime.Value = dy + Me.dtUAEndTime.Value.TimeOfDay
            For i = Me.lbUnavlDays.Items.Count - 1 To 0 Step -1
                Dim str As String = Me.lbUnavlDays.Items(i).ToString
                ' Only the date part before the first space is compared, so a partial-day entry
                ' matches its date too.
                If str.Contains(" ") Then str = str.Substring(0, str.IndexOf(" "))
                If str = strDate Then Me.lbUnavlDays.SelectedIndex = i
            Next
            dy = dy.AddDays(+1)

        Loop

    End Sub
    Private Sub btnRemoveUADays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveUADays.Click
        Dim UADay As New clsEmployee.clsUADay

        ' Walking backwards keeps RemoveAt from shifting the indexes still to be visited.
        For i = lbUnavlDays.Items.Count - 1 To 0 Step -1
            If Me.lbUnavlDays.GetSelected(i) Then
                GetUADate(Me.lbUnavlDays.Items(i).ToString, UADay, False)
                Me.calUA.RemoveBoldedDate(UADay.dtUADate)
                Me.lbUnavlDays.Items.RemoveAt(i)
                bDaysChanged = True
            End If
        Next
        Me.calUA.UpdateBoldedDates()
    End Sub
    ''' <summary>
    ''' Bolds the day and inserts its text so the list stays in ascending order. Exact duplicates
    ''' are skipped. A partial day is refused when its date already has a full-day entry; the early
    ''' bold changes nothing then, since that date is already bolded. A new full day removes every
    ''' entry for the same date, so it replaces that date's partial days.
    ''' </summary>
    Public Sub InsertUADay(ByVal UADay As clsEmployee.clsUADay)
        'insert date sort into listbox.
        Dim str As String = ""

        Me.calUA.AddBoldedDate(UADay.dtUADate)
        str = UADay.ToText
        Dim dtChk As clsEmployee.clsUADay
        If UADay.IPartialDay = 1 Then
            Dim strnew As String = UADay.dtUADate.ToString(Pref.Display_mmddyy)
            If Me.lbUnavlDays.Items.Contains(strnew) Then
                MessageBox.Show(strnew & " is already an Unavailable Day.  No need to add a Partial Day for that date.", strnew & " is an Unavailable Day", MessageBoxButtons.OK)
                Exit Sub
            End If
        End If

        Dim indx As Integer
        Dim bInserted As Boolean = False
        If Not Me.lbUnavlDays.Items.Contains(str) Then
            If Me.lbUnavlDays.Items.Count > 0 Then
                ' Scanning from the end, the entry goes right after the last entry that is
                ' earlier. With [D1, D3], inserting D2 stops at D1 and goes to index 1, giving
                ' [D1, D2, D3]. A partial day is ordered by start time against other partial days,
                ' and by date against full days.
                For indx = Me.lbUnavlDays.Items.Count - 1 To 0 Step -1
                    Dim s As String = Me.lbUnavlDays.Items(indx)
                    dtChk = New clsEmployee.clsUADay
                    GetUADate(s, dtChk, False)
                    If UADay.IPartialDay = 0 Then
                        If dtChk.dtUADate = UADay.dtUADate Then Me.lbUnavlDays.Items.RemoveAt(indx)
                        If dtChk.dtUADate < UADay.dtUADate And Not bInserted Then
                            Me.lbUnavlDays.Items.Insert(indx + 1, str)
                            bInserted = True
                        End If
                    Else
                        If Not bInserted And ((dtChk.IPartialDay = 0 And dtChk.dtUADate < UADay.dtUADate) Or (dtChk.IPartialDay = 1 And dtChk.dtStart < UADay.dtStart)) Then
                            Me.lbUnavlDays.Items.Insert(indx + 1, str)
                            bInserted = True
                        End If
                    End If
                Next
            End If
            ' Nothing in the list is earlier, so the entry goes first.
            If Not bInserted Then Me.lbUnavlDays.Items.Insert(0, str)
        End If
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' The list and bolds are cleared only on screen; the stored days change when the record is
        ' saved.
        If MessageBox.Show("Remove all Unavailable Days for " & Me.curItem.Text & "?", "Remove all Unavailable Days?", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Me.calUA.RemoveAllBoldedDates()
            Me.calUA.UpdateBoldedDates()
            Me.lbUnavlDays.Items.Clear()
            bDaysChanged = True
        End If
    End Sub
    Private Sub btnUnAvailable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnAvailable.Click
        'Put Calendar day(s) into UnAvailable Days Listbox.

        If Me.curItem.ItemID = 0 Then
            If MessageBox.Show("This Employee's info must be saved before Availability can be set." & vbNewLine & "Do you want to save this Employee's info now?", "Employee Info has not been added to Database.", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                Me.cmdSave.PerformClick()
            End If
            Exit Sub
        End If

        bDaysChanged = True
        bAsssRemoved = False
        Dim UADay As New clsEmployee.clsUADay

        UADay.dtUADate = Me.calUA.SelectionRange.Start
        ' Each day in the selected range is checked and added in turn. The first refused day stops
        ' the loop, and the days already added stay in the list. The same clsUADay is reused
        ' because InsertUADay keeps only its text and date.
        Do While UADay.dtUADate <= Me.calUA.SelectionRange.End
            bCancel = CancelUD(UADay)
            If bCancel Then
                ' A refusal can follow earlier days whose jobs were already unassigned, so the
                ' user is told those removals stand.
                If bAsssRemoved Then
                    MessageBox.Show(Me.curItem.Text & " was removed from some of his Assignments.", "Assignments were removed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                Exit Do
            Else
                Me.InsertUADay(UADay)
                UADay.dtUADate = UADay.dtUADate.AddDays(+1)
            End If
        Loop
        Me.calUA.UpdateBoldedDates()

    End Sub
    Private Sub btnAvail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvail.Click
        Dim strDate As String = ""
        dy = Me.calUA.SelectionRange.Start
        ' Every entry whose date part falls in the selected range is removed, full or partial.
        ' Removing by value is enough because InsertUADay never stores the same text twice.
        Do While dy <= Me.calUA.SelectionRange.End
            Me.calUA.RemoveBoldedDate(dy)
            strDate = dy.ToString(Pref.Display_mmddyy)
            For i = lbUnavlDays.Items.Count - 1 To 0 Step -1
                Dim strSelected As String = Me.lbUnavlDays.Items.Item(i).ToString
                Dim str As String = strSelected
                If str.Contains(" ") Then str = str.Substring(0, str.IndexOf(" "))
                If str = strDate Then Me.lbUnavlDays.Items.Remove(strSelected)
            Next
            dy = dy.AddDays(+1)
        Loop
        Me.calUA.UpdateBoldedDates()
        ' The days are marked changed even when no entry matched the selection.
        bDaysChanged = True
    End Sub
    '========================================<Unavailable Days

End Class
