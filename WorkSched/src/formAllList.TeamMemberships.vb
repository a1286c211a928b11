' Drives the employee and team-membership parts of the list form: it emails each selected employee
' their web login details or their schedule file, runs a calendar export, email or print for one
' employee or site, and loads, filters and edits the team-membership grid. The email methods walk
' a DataTable of employees, look each one up through XEmployees.GetItem into the shared E, and
' send through an SmtpClient set up by SetupGmailServer. The shared blnEECancel flag carries a
' user's Cancel out of prompts and CalFunction back to the sending loops, which stop and report a
' count. ILoadedTmems is held at 0 while the selector combos are rebuilt so that their change
' events do not reload the grid mid-load.
Option Strict Off
Option Explicit On

Imports ET

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Emails every chosen employee a message holding the company code, their username and their
    ''' stored password, counting sends in EEcnt and listing skipped names in Msg for the closing
    ''' summary.
    ''' </summary>
    Public Sub EmailRefPasswords()

        Dim mailOb As System.Net.Mail.MailMessage
        Dim SmtpMail As New System.Net.Mail.SmtpClient
        Dim lEmpID As Integer
        Dim TblEmps As DataTable
        Dim ET As clsETEleTab = Nothing
        Dim EEcnt As Integer = 0
        Dim NoEmailAddrs As Integer = 0

        blnEECancel = False
        ' Compares displayed employee rows with the collection count minus one; with 40 rows shown
        ' and 51 items, 40 < 50, so the user is offered the full list before choosing.
        If frmAll2.TblRefs.Rows.Count < XEmployees.oItems.Count - 1 Then
            If AskYesNoCancel("Currently a Subset of Employees are Displayed." & vbCrLf & vbCrLf & "Select from All Employees?", "Employees to Select from", True) Then
                frmAll2.btnShowAllRefs.PerformClick()
            End If
            ' If the flag is set once the prompt returns, the method jumps to SkipEmail, so
            ' nothing is sent and no summary is shown.
            If blnEECancel Then GoTo SkipEmail
        End If

        ' ET is passed as Nothing; the returned table's first column is read as the employee ID
        ' below.
        TblEmps = EtSelectEmps(ET, "")

        Msg = "Emails not sent to:" & vbCrLf & vbCrLf

        For Each R As DataRow In TblEmps.Rows
            Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()

            lEmpID = Convert.ToInt32(R(0))
            ' E is shared state filled by the lookup, not a local; an unknown ID is reported and
            ' the row is skipped.
            If Not XEmployees.GetItem(lEmpID, E) Then
                MessageBox.Show("Employee not found ID: " & lEmpID.ToString, "Employee not found")
                Continue For
            End If

            Try
                mailOb = New System.Net.Mail.MailMessage

                ' A missing address and a missing password both add the name to Msg and count in
                ' NoEmailAddrs. OK moves on to the next employee, while Cancel sets blnEECancel
                ' and leaves the loop.
                If E.Email.Length = 0 Then
                    Cursor.Current = Cursors.Default
                    Msg = Msg & E.Text & vbCrLf
                    NoEmailAddrs += 1
                    If MessageBox.Show(E.Text & " has no Email Address specified so this email will not be sent.", "Missing Email Address", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Cancel Then blnEECancel = True : Exit For
                    Continue For
                End If

                If E.Password.Length = 0 Then
                    Cursor.Current = Cursors.Default
                    Msg = Msg & E.Text & vbCrLf
                    NoEmailAddrs += 1
                    If MessageBox.Show(E.Text & " has no Internet Password specified so this email will not be sent.", "Missing Internet Password", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Cancel Then blnEECancel = True : Exit For
                    Continue For
                End If

                mailOb.[To].Add(E.Email)
                mailOb.From = New System.Net.Mail.MailAddress(Pref.AssignersGmailAddr)
                mailOb.IsBodyHtml = True
                mailOb.Body = "Your " & DBPrefs.TypeofWork & " Schedule is available on the internet at this location: <a href='http://www.schedhost.example/WorkNet/WN_Login.aspx'>Employee Schedule Web Version</a>" _
                    & "<br /><br />Your login requires the following information" _
                    & "<br /><br />Company Code: " & Company_Code _
                    & "<br />Username: " & E.Text _
                    & "<br />Password: " & E.Password _
                    & "<br /><br />Please let us know if you experience any difficulties accessing your Schedule." _
                    & "<br /><br />Thank you"
                mailOb.Subject = DBPrefs.TypeofWork & " Schedule Internet Access for: " & E.Text

                Try
                    ' The server is set up again for every message here, unlike EmailRefScheds,
                    ' which sets it up once before its loop.
                    SetupGmailServer(SmtpMail)
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    SmtpMail.Send(mailOb)
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    EEcnt += 1
                    If blnEECancel Then Exit For
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("Problem sending email message.  Gmail Username or Password may not be correct." & vbCrLf & vbCrLf & "Problem sending Gmail was:" & vbCrLf & ex.Message, "Problem sending email message.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit For
                End Try

            Catch ex As Exception
                Cursor.Current = Cursors.Default
                MessageBox.Show("Email problems: " & ex.Message, "Email Problems", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit For
            End Try
        Next

        Cursor.Current = Cursors.Default

        ' Msg is blanked when nobody was skipped, so the summary then shows only the counts.
        If NoEmailAddrs = 0 Then Msg = ""

        ' The summary reads EEcnt of all rows. For example, 10 rows with 2 skipped and 8 sent give
        ' "8 of 10", followed by the two skipped names.
        If blnEECancel Then
            MessageBox.Show("Canceled: Employee Password Emails." & vbCrLf & vbCrLf & EEcnt.ToString & " of " & TblEmps.Rows.Count.ToString & " Employee Passords were mailed." & vbCrLf & vbCrLf & Msg, "Email Employee Internet Passwords Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Completed: Employee Internet Passwords Emailed." & vbCrLf & vbCrLf & EEcnt.ToString & " of " & TblEmps.Rows.Count.ToString & " Employee Internet Passwords were mailed." & vbCrLf & vbCrLf & Msg, "Email Employee Internet Passwords Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
SkipEmail:
    End Sub

    ''' <summary>
    ''' Emails each employee their schedule in the given FileType. Calendar hands the work to
    ''' CalFunction; any other type sends a file written or found on disk, either embedded or
    ''' attached.
    ''' </summary>
    Public Sub EmailRefScheds(ByVal FileType As String)

        Dim mailOb As System.Net.Mail.MailMessage = Nothing
        Dim mailAttach As System.Net.Mail.Attachment
        Dim SmtpMail As New System.Net.Mail.SmtpClient
        Dim lEmpID As Integer
        Dim SchedFile As String = ""
        Dim TblEmps As DataTable
        Dim ET As clsETEleTab = Nothing
        Dim EmailCnt As Integer = 0

        SchedType = "Emp"
        blnEECancel = False

        Dim mailOptions As New formEmpSchedMailOptions
        mailOptions.FileType = FileType
        ' Cancelling the options dialog, or leaving the directory choice empty below, jumps to
        ' E_x, which skips both the mail and the summary.
        If mailOptions.ShowDialog = Windows.Forms.DialogResult.Cancel Then GoTo E_x

        FileDirectory = Pref.RefExDir
        If Not Pref.bExportUseDefaultDir Then
            Dim sExDir As String = Pref.RefExDir
            GetDirLoc(sExDir, "Directory Location of Employee Schedules.")
            If Len(sExDir) = 0 Then GoTo E_x
            FileDirectory = sExDir
        End If

        ' With bExportSelectItems the user picks employees through EtSelectEmps; otherwise every
        ' row of the reloaded and shown TblRefs is mailed.
        If Pref.bExportSelectItems Then
            If frmAll2.TblRefs.Rows.Count < XEmployees.oItems.Count - 1 Then
                If AskYesNoCancel("Currently a Subset of Employees are Displayed." & vbCrLf & vbCrLf & "Select from All Employees?", "Employees to Select from", True) Then
                    frmAll2.btnShowAllRefs.PerformClick()
                End If
                If blnEECancel Then GoTo E_x
            End If
            TblEmps = EtSelectEmps(ET, "")
        Else
            frmAll2.InitAllTables()
            frmAll2.Show()
            TblEmps = frmAll2.TblRefs
        End If

        ' Full schedules are shown only when both flags are set; ShowAllCmb after the loop runs
        ' whenever bAlwaysWriteSchedules is set.
        ' PerformClick does nothing on a hidden tab, so the Assignments tab is shown first, as the exports do.
        frmAll2.TC.SelectedIndex = 6
        If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then
            frmAll2.btnShowAllAsss.PerformClick()
        End If

        ' If the server setup returns False, control goes to SkipMail, which still shows the
        ' summary, reporting 0 of the total.
        If Not SetupGmailServer(SmtpMail, mailOb, False) Then GoTo SkipMail

        For Each R As DataRow In TblEmps.Rows
            lEmpID = Convert.ToInt32(R(0))
            ' The lookup result is not checked, so E may still hold the previous employee when an
            ' ID is not found.
            XEmployees.GetItem(lEmpID, E)

            Try
                mailOb = New System.Net.Mail.MailMessage
                If E.Email.Length = 0 Then
                    If MessageBox.Show(E.Text & " has no Email Address specified so this email will not be sent.", "Missing Email Address", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Cancel Then
                        blnEECancel = True
                    End If
                    If blnEECancel Then
                        Exit For
                    Else
                        Continue For
                    End If
                End If
                mailOb.[To].Add(E.Email)
                mailOb.From = New System.Net.Mail.MailAddress(Pref.AssignersGmailAddr)
                mailOb.Subject = DBPrefs.TypeofWork & " Schedule for: " & E.Firstname & "_" & E.Lastname
                ' On the Calendar branch the message built above is not sent here. CalFunction
                ' with function 2 does the emailing and raises EmailCnt through its ByRef count.
                If FileType = "Calendar" Then
                    CalFunction(2, EmailCnt, Pref.bExportInform)
                Else
                    ' When schedules are always written, the file is exported first, so the name
                    ' from EmpSchedFileName should then exist on disk.
                    If bAlwaysWriteSchedules Then AutoExportEmpSched(E, FileType)
                    SchedFile = EmpSchedFileName(FileType, E, False)
                    If Not IO.File.Exists(SchedFile) Then
                        ' When the file is missing the user may locate it. A cancel in that prompt
                        ' jumps straight to E_x, skipping ShowAllCmb and the summary, while a
                        ' simple not-found skips only this employee.
                        Dim bFileFound As Boolean = AskFileName(SchedFile, "Schedule for " & E.NameFL, Pref.RefExDir, FileType)
                        If blnEECancel Then GoTo E_x
                        If Not bFileFound Then Continue For
                    End If
                    Try
                        ' Text schedules are embedded in the body only when bEmailTextEmbed is
                        ' set; every other case attaches the file.
                        If Pref.bEmailTextEmbed And FileType = "Text" Then
                            mailOb.Body = "<h1>" & DBPrefs.TypeofWork & " Schedule for " & E.NameFL & "</h1>"
                            EmailTextCalEmbed(mailOb, SchedFile)
                        Else
                            mailOb.Body = "In attached file please find " & DBPrefs.TypeofWork & " Employee Schedule for " & E.NameFL
                            mailAttach = New System.Net.Mail.Attachment(SchedFile)
                            mailOb.Attachments.Add(mailAttach)
                        End If
                        ' bExportInform is passed as the prompt's third argument, and EmailCnt
                        ' rises only when the call returns True and Send completes.
                        If AskYesNoCancel("Mail " & FileType & " Schedule to: " & vbCrLf & vbCrLf & E.NameFL & vbCrLf & "Email Address: " & E.Email & "?", "Mail Schedule", Pref.bExportInform) Then
                            Me.Cursor = Cursors.WaitCursor
                            SmtpMail.Send(mailOb)
                            Me.Cursor = Cursors.Default
                            EmailCnt += 1
                            If Pref.bExportInform Then MessageBox.Show("Mail sent with " & FileType & "  Schedule to: " & vbCrLf & vbCrLf & E.NameFL & vbCrLf & "Email Address: " & E.Email, "Mail Sent.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Problem sending email message.  Gmail Username or Password may not be correct." & vbCrLf & vbCrLf & "Problem sending Gmail was:" & vbCrLf & ex.Message, "Problem sending email message.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Try
                    ' Disposing the MailMessage also disposes its attachments, which releases the
                    ' schedule file before the next employee.
                    mailOb.Dispose()
                End If

                If blnEECancel Then Exit For
            Catch ex As Exception
                MessageBox.Show(SchedFile & " was not found.", "Schedule File not found.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        Next
SkipMail:
        ' This runs after a normal finish or a failed server setup, but not after a jump to E_x.
        If bAlwaysWriteSchedules Then ShowAllCmb(cmbRefAsss)

        If blnEECancel Then
            MessageBox.Show("Canceled: Employee Schedules Emailed." & vbCrLf & vbCrLf & EmailCnt.ToString & " of " & TblEmps.Rows.Count.ToString & " Employee Schedules were mailed.", "Email Employee Schedules Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Completed: Employee Schedules Emailed." & vbCrLf & vbCrLf & EmailCnt.ToString & " of " & TblEmps.Rows.Count.ToString & " Employee Schedules were mailed.", "Email Employee Schedules Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
E_x:
    End Sub

    ''' <summary>
    ''' IFunction 1 exports, 2 emails and any other value prints all months of the calendar for E
    ''' when ICalType is 1, otherwise for the site S. ICnt is raised once for each employee or site
    ''' processed.
    ''' </summary>
    Public Sub CalFunction(ByVal IFunction As Integer, ByRef ICnt As Integer, ByVal bInform As Boolean)
        Dim EmpTxt As String = "", SiteTxt As String = "", Msg As String = ""

        ' cal form is loaded.
        Cal.bShowCal = False
        ' bShowCal is held False while the calendar form loads and its combos are reset to index
        ' 0, then set True before the employee or site is chosen.
        Cal.Showform()

        ' Select the appropriate Employee's assigments
        Cal.fCal.cmbRefAsss.SelectedIndex = 0
        Cal.fCal.cmbSiteAsss.SelectedIndex = 0
        Cal.fCal.rbAssignments.Checked = True
        Cal.bShowCal = True
        Dim bEmpSelected As Boolean

        If ICalType = 1 Then
            EmpTxt = E.Text
            ' Only a non-empty name that already appears in the combo's items counts as selected;
            ' otherwise the no-assignments branch runs.
            If EmpTxt <> "" And Cal.fCal.cmbRefAsss.Items.Contains(EmpTxt) Then
                Cal.fCal.cmbRefAsss.Text = EmpTxt
                bEmpSelected = True
            End If
        Else
            SiteTxt = S.Text
            If SiteTxt <> "" And Cal.fCal.cmbSiteAsss.Items.Contains(SiteTxt) Then
                Cal.fCal.cmbSiteAsss.Text = SiteTxt
                bEmpSelected = True
            End If
        End If

        If bEmpSelected Then
            If IFunction = 1 Then
                ' Export All months of the Calendar
                Cal.fCal.ExportAllMonths(Pref.bExportAutoReplaceFiles, bInform, MessageBoxButtons.OKCancel)
            ElseIf IFunction = 2 Then
                ' Create all the html for the calendar
                Cal.fCal.EmailAllMonths(bInform, bInform)
                ' EmailAllMonths can set blnEECancel; returning before ICnt is raised leaves the
                ' cancelled item uncounted.
                If blnEECancel Then Exit Sub
            Else
                ' Print all months of the calendar
                Cal.fCal.PrintAllMonths()
            End If
            ICnt += 1
            If blnEECancel Then Exit Sub
        Else
            ' With nothing selected the calendar is still shown. A prompt appears only when
            ' bInform is set, and declining it sets blnEECancel so the caller's loop stops.
            Cal.ShowCalHtml()
            ' since Employee has no Calendar: ask if you want to export one.
            If bInform Then
                ' EmpTxt and SiteTxt are concatenated because only one of them is filled,
                ' depending on ICalType.
                Msg = EmpTxt & SiteTxt & " has no Assignments Scheduled and therefore will not be "
                If IFunction = 1 Then
                    Msg &= "Exported."
                ElseIf IFunction = 2 Then
                    Msg &= "Emailed."
                Else
                    Msg &= "Printed."
                End If
                Msg &= vbCrLf & "Continue?"
                If Not AskYesNoCancel(Msg, EmpTxt & SiteTxt & " has no Assignments Scheduled", bInform) Then blnEECancel = True
                If blnEECancel Then Exit Sub
            End If
        End If
    End Sub

    Private Sub chkAvailableTime_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAvailableTime.CheckedChanged, chkShowImage.CheckedChanged
        ' ILoadedRefs must be 1 so that toggling these boxes during a load does not reload the
        ' employee table.
        If ILoadedRefs <> 1 Then Exit Sub
        LoadTableEmps()
    End Sub

    Private Sub dtStartTime_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtStartTime.ValueChanged
        If ILoadedRefs <> 1 Then Exit Sub
        ' The start time only affects the list when the available-time filter is on, so other
        ' changes are ignored.
        If Not chkAvailableTime.Checked Then Exit Sub
        LoadTableEmps()
    End Sub

    Private Sub btnDeleteRefsAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDeleteRefsAll.Click

        Dim Msg As String

        ' The wording warns about hidden employees whenever the displayed row count differs from
        ' the collection count minus one.
        If frmAll2.TblRefs.Rows.Count <> XEmployees.oItems.Count - 1 Then
            Msg = "Delete all Employees (Including Undisplayed Employees) (This will also delete all Job assignments)?"
        Else
            Msg = "Delete all Employees (and all Job assignments)?"
        End If

        If (MessageBox.Show(Msg, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes) Then
            ' Deletes through the collection and then rebuilds the item tables, so the grids
            ' reflect the empty set.
            XEmployees.DeleteAllItems()
            InitItemsTables()
            MessageBox.Show("All Employees Deleted.", "Employees Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Fills the three team-membership filter combos from distinct values. Returns early when teams
    ''' are disabled, and leaves ILoadedTmems at 0 if an exception occurs.
    ''' </summary>
    Sub LoadSelectorsTmems()
        Try
            If Not DBPrefs.bEnableTeams Then Exit Sub

            ILoadedTmems = 0

            ' ReDim to NumCombos gives indexes 0 to 3; only 1 to 3 are used, pairing each combo
            ' with its field expression.
            NumCombos = 3
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)

            ddlSelectDropDowns(1) = cmbTeamTitleTmems
            ddlSelectDropDowns(2) = cmbTeamTypeTmems
            ddlSelectDropDowns(3) = cmbEmpTmems

            ActualFldNames(1) = "TeamTitle"
            ActualFldNames(2) = "TeamType"

            ActualFldNames(3) = "Lastname+', '+Firstname"

            Frm = "from ((WS_TeamMems M left join WS_Teams T on M.Team_ID=T.Team_ID) left join WS_Employees E on M.Employee_ID=E.Employee_ID) "
            ' Whr ends in " and " so GetCmbWhr can append its own conditions after the company
            ' filter.
            Whr = " M.Cmp_ID=" & Cmp_ID.ToString & " and "

            Sql = "Select Distinct T.TeamTitle " & Frm & GetCmbWhr(cmbTeamTitleTmems, ActualFldNames(1), Whr)
            LoadCombo(cmbTeamTitleTmems, Sql, "TeamTitle", 1)

            Sql = "Select Distinct T.TeamType  " & Frm & GetCmbWhr(cmbTeamTypeTmems, ActualFldNames(2), Whr)
            LoadCombo(cmbTeamTypeTmems, Sql, "TeamType", 1)

            Sql = "Select Distinct (E.Lastname + ', '+ E.Firstname) as Employee " & Frm & GetCmbWhr(cmbEmpTmems, ActualFldNames(3), Whr)
            LoadCombo(cmbEmpTmems, Sql, "Employee", 1)

            ' Set last so that SelectedIndexChanged events raised while the combos are loading do
            ' not trigger LoadTableTmems.
            ILoadedTmems = 1

        Catch ex As Exception
            MessageBox.Show("LoadSelectors TeamMemberships Exception: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds and runs the filtered membership query, binds the grid, sets colours and titles, and
    ''' then refreshes the filter combos.
    ''' </summary>
    Private Sub LoadTableTmems()
        Try
            If Not DBPrefs.bEnableTeams Then Exit Sub

            ' TeamLead shows 'None' when the lead ID is null or 0; Sqliif and SqlIsNull build that
            ' test in the database's own syntax.
            Sel = "Select M.TeamMem_ID, M.DID as MID, T.TeamTitle, T.TeamType, " & Dbo.Sqliif(Dbo.SqlIsNull("TL.Employee_ID") & " or TL.Employee_ID=0", "'None'", "(TL.Lastname + ', '+ TL.Firstname)") & " as TeamLead, (E.Lastname + ', '+ E.Firstname) as Employee "
            Frm = "from (((WS_TeamMems M left join WS_Teams T on M.Team_ID=T.Team_ID) Left join WS_Employees E on E.Employee_ID=M.Employee_ID) left join WS_Employees TL on T.TeamLead_ID=TL.Employee_ID) "
            Whr = "Where TeamMem_ID <> 0 And M.Cmp_ID = " & Cmp_ID.ToString

            ' Each combo left on "ALL" adds no filter; any other text is matched exactly, with
            ' single quotes doubled inside the literal.
            If cmbTeamTitleTmems.Text <> "ALL" Then Whr &= " and TeamTitle='" & Replace(cmbTeamTitleTmems.Text, "'", "''") & "' "
            If cmbTeamTypeTmems.Text <> "ALL" Then Whr &= " and TeamType='" & Replace(cmbTeamTypeTmems.Text, "'", "''") & "' "
            If cmbEmpTmems.Text <> "ALL" Then Whr &= " and (E.Lastname+', '+E.Firstname)='" & Replace(cmbEmpTmems.Text, "'", "''") & "' "
            If strSortKeyTmems.Length = 0 Then strSortKeyTmems = "TeamTitle, TeamMem_ID "
            ' MID is the grid alias, so it is mapped back to M.DID for the ORDER BY.
            If strSortKeyTmems = "MID" Then strSortKeyTmems = "M.DID"
            Whr &= " and M.Cmp_ID=" & Cmp_ID.ToString
            Ord = " Order by " & strSortKeyTmems & strSortDirTmems

            Sql = Sel & Frm & Whr
            ' Ordering is added only when the key appears in Sel. For example, "M.DID" does,
            ' giving "Order by M.DID" plus strSortDirTmems, while a key missing from Sel leaves
            ' the query unsorted.
            If Sel.Contains(strSortKeyTmems) Then Sql &= Ord
            DGTMems.DataBindings.Clear()

            grpBtnTmems.BackColor = Color.FromArgb(255, 255, 192)
            grpSelTmems.BackColor = Color.FromArgb(255, 255, 192)

            TblTmems = Dbo.GetTab(Sql, "TmemL1")
            DGTMems.DataSource = TblTmems

            DGTMems.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 255, 192)

            TMemsTab.BackColor = Color.FromArgb(255, 255, 192)
            DGTMems.BackgroundColor = Color.FromArgb(255, 255, 192)
            DGTMems.RowsDefaultCellStyle.SelectionBackColor = Color.FromArgb(192, 192, 0)
            DGTMems.RowHeadersDefaultCellStyle.SelectionBackColor = Color.FromArgb(255, 255, 128)
            DGTMems.ForeColor = Color.Black

            ' Shows displayed rows against the collection count minus one; 12 rows out of 31 items
            ' reads "( 12 / 30 )".
            lblTmemsGridTitle.Text = "Employee Team Memberships  ( " & (TblTmems.Rows.Count).ToString & " / " & (XTmems.oItems.Count - 1).ToString & " )"
            TMemsTab.Text = "Employee Team Memberships (" & (XTmems.oItems.Count - 1).ToString & ")"

            DGTMems.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGTMems.AutoResizeColumns()

            If DGTMems.RowCount > 0 Then
                DGTMems.Rows(0).Selected = True
            End If

            ' These column names come from the SQL aliases, so renaming an alias in Sel would
            ' break these lines.
            DGTMems.Columns("TeamMem_ID").Visible = bAdminShowActualIDs
            DGTMems.Columns("MID").Visible = DBPrefs.bShowIDs
            ' The combos are rebuilt after the table loads, with ILoadedTmems dropped to 0 during
            ' the rebuild, so this call does not start another table load.
            LoadSelectorsTmems()
        Catch ex As Exception
            ' Clearing the sort key makes the next load fall back to the default key.
            strSortKeyTmems = ""
            MessageBox.Show("AllList LoadTableTmems Problem: " & ex.Message)
        End Try
        ' Runs after both success and failure, so the row headers stay visible either way.
        DGTMems.RowHeadersVisible = True
    End Sub

    ''' <summary>
    ''' Reloads only when blnTmemsChanged is set, then clears the flag, so clicking the tab
    ''' repeatedly costs nothing until data changes.
    ''' </summary>
    Sub initTmems()
        If blnTmemsChanged Then
            LoadSelectorsTmems()
            LoadTableTmems()
        End If
        blnTmemsChanged = False
    End Sub

    ''' <summary>
    ''' Stacks the selector group at the top, the grid below it, and the centred button group under
    ''' the grid. With a width of 800 and a 300-wide button group, Left is (800 - 300) \ 2 = 250.
    ''' </summary>
    Private Sub ScreenSetupTmems()
        IWidth = Me.TC.DisplayRectangle.Width
        IHeight = Me.TC.DisplayRectangle.Height

        grpSelTmems.Left = 0
        grpSelTmems.Top = 0
        grpSelTmems.Width = IWidth

        DGTMems.Left = 0
        DGTMems.Top = grpSelTmems.Top + grpSelTmems.Height

        DGTMems.Left = 0
        DGTMems.Width = IWidth
        ' The grid's height is whatever remains after its top offset and the button group's
        ' height, so the button group ends at the bottom of the tab area.
        DGTMems.Height = IHeight - (DGTMems.Top + grpBtnTmems.Height + 0)

        grpBtnTmems.Left = (IWidth - grpBtnTmems.Width) \ 2
        grpBtnTmems.Top = DGTMems.Top + DGTMems.Height + 0
    End Sub

    Private Sub DGTmems_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DGTMems.Click
        ' Both click and current-cell changes keep IDNoTmems in step with the selected grid row.
        GetIDNo(DGTMems, IDNoTmems)
    End Sub

    Private Sub DGTmems_CurrentCellChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DGTMems.CurrentCellChanged
        GetIDNo(DGTMems, IDNoTmems)
    End Sub

    Private Sub btnDisplayTmems_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDisplayTmems.Click, DGTMems.DoubleClick
        Dim Item As New clsTmem
        GetIDNo(DGTMems, IDNoTmems)
        ' An ID of 0 means no row is selected, so no membership is opened; the tables are
        ' refreshed either way.
        If IDNoTmems <> 0 Then
            Item.ItemID = IDNoTmems
            Item.Show(Item.ItemID)
        End If
        InitTables()
    End Sub

    Private Sub btnDeleteTmems_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDeleteTmems.Click
        Dim M As New clsTmem

        GetIDNo(DGTMems, IDNoTmems)
        ' The removal check runs before XTmems.Remove and can stop the delete; the item tables are
        ' rebuilt only after a removal.
        If Not GetTmem(IDNoTmems, M) Then
            MessageBox.Show("No Tmem is currently selected.", "No Tmem selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Not M.IsOkToRemoveFromDB(True) Then Exit Sub

        XTmems.Remove(IDNoTmems)
        InitItemsTables()
    End Sub

    Private Sub btnAddTmems_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnAddTmems.Click
        Dim Item As New clsTmem

        ' An ItemID of 0 is passed to Show when adding a new membership; the tables are refreshed
        ' once Show returns.
        Item.ItemID = 0
        Item.Show(Item.ItemID)
        InitTables()
    End Sub

    Private Sub cmbTmemTitle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTeamTypeTmems.SelectedIndexChanged, cmbTeamTitleTmems.SelectedIndexChanged, cmbEmpTmems.SelectedIndexChanged
        ' ILoadedTmems guards against reloading while LoadSelectorsTmems is refilling these
        ' combos.
        If ILoadedTmems <> 1 Then Exit Sub
        LoadTableTmems()
    End Sub

    Private Sub TmemsTab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TMemsTab.Click
        initTmems()
    End Sub

    Private Sub btnDeleteTmemsAllDisplayed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDeleteTmemsAllDisplayed.Click
        Dim R As DataRow
        Dim IRow As Integer = -1, iCnt As Integer

        If MessageBox.Show("Delete all Team Memberships in the current Display List?", "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            ' Only rows in the current filtered TblTmems are deleted. Column 0 is TeamMem_ID, the
            ' first column selected, and only removals that ChkRemove allows are counted.
            For Each R In TblTmems.Rows
                IRow += 1
                IDNoTmems = R(0)
                If XTmems.ChkRemove(IDNoTmems) Then iCnt += 1
            Next
            InitItemsTables()
            ' No message appears when nothing was removed; the tables are rebuilt either way.
            If iCnt > 0 Then MessageBox.Show(iCnt.ToString & " Team Memberships Deleted.", "Team Memberships Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub TmemsTab_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TMemsTab.Enter

    End Sub

    Private Sub btnShowAllTmems_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnShowAllTmems.Click
        ' Each reset can raise SelectedIndexChanged, which reloads the table when ILoadedTmems is
        ' 1. The final call ensures one more reload after all three combos are reset.
        cmbTeamTitleTmems.SelectedIndex = 0
        cmbTeamTypeTmems.SelectedIndex = 0
        cmbEmpTmems.SelectedIndex = 0
        If ILoadedTmems <> 1 Then Exit Sub
        LoadTableTmems()
    End Sub
End Class
