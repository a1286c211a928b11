' Runs the Customer Sites tab of formAllList. It builds a filtered, sorted query from the four
' selector combos and the saved sort key, binds the result to DGSites and styles the grid. Grid
' clicks and the add, display and delete buttons all go through the shared IDNoSites value and the
' XSites collection. ILoadedSites stops the combo handlers from reloading until the selectors are
' filled, and blnSitesChanged lets initSites skip reloading a tab that has not changed.
' EmailSiteScheds walks a chosen set of sites, finds or writes each schedule file and mails it to
' the site contact, and blnEECancel can stop the run at each prompt; LoadSelectorsJobs fills the
' Jobs tab's filter combos.
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports WorkSched.clsGlobals
Imports GenSubs
Imports WSCode
Imports System.Net.Mail
Imports WorkSched.ET

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    '/// Job Stuff

    Private Sub LoadTableSites()
        Try

            Sel = "Select S.Site_ID, S.DID as SID, C.CustomerName," & _
        "SiteName,S.SiteType,S.Class,SiteContactFirstName,SiteContactLastName,SiteContactHomePhone,SiteContactWorkPhone," & _
        " SiteContactCellPhone,SiteContactEmail, S.StreetAddr, S.City, S.State, S.Zip "

            Frm = "from (WS_Sites S Left Join WS_Customers C on S.Customer_ID=C.Customer_ID) "
            ' Site_ID <> 0 starts the WHERE clause, so each filter below can simply append " and
            ' ...". A combo showing "ALL" adds no condition.
            Whr = "Where Site_ID <> 0 "
            If (cmbClassSites.Text <> "ALL") Then
                ' Single quotes in the combo text are doubled so the value stays inside its quoted
                ' SQL literal; for example O'Neil becomes 'O''Neil'.
                Whr = Whr & " and Class='" & cmbClassSites.Text.Replace("'", "''") & "' "
            End If
            If (cmbSiteName.Text <> "ALL") Then
                Whr = Whr & " and SiteName='" & cmbSiteName.Text.Replace("'", "''") & "' "
            End If
            If (cmbCustomerSites.Text <> "ALL") Then
                Whr = Whr & " and C.CustomerName='" & cmbCustomerSites.Text.Replace("'", "''") & "' "
            End If
            If (cmbSiteType.Text <> "ALL") Then
                Whr = Whr & " and SiteType='" & cmbSiteType.Text.Replace("'", "''") & "' "
            End If
            If strSortKeySites.Length = 0 Then
                ' The default order joins the two strings in SQL, so rows sort by customer and
                ' then by site name within each customer.
                strSortKeySites = "CustomerName+S.SiteName"
            End If
            If strSortKeySites = "SID" Then strSortKeySites = "S.DID"

            ' Sites are always limited to the current company, whatever the combos show.
            Whr = Whr & " and S.Cmp_ID=" & Cmp_ID.ToString

            Ord = " Order by " & strSortKeySites & strSortDirSites
            Sql = Sel & Frm & Whr & Ord

            ' The bindings are cleared before the new table is fetched and assigned as DataSource.
            DGSites.DataBindings.Clear() 'kludgie work around for a probable ms bug
            TblSites = Dbo.GetTab(Sql, "CustomerL1")

            'Color the Grid
            grpBtnSites.BackColor = Color.FromArgb(192, 255, 255)

            grpSelSites.BackColor = Color.FromArgb(192, 255, 255)

            DGSites.DataSource = TblSites
            DGSites.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(192, 255, 255)
            SitesTab.BackColor = Color.FromArgb(192, 255, 255)
            DGSites.BackgroundColor = Color.FromArgb(192, 255, 255)

            DGSites.RowsDefaultCellStyle.SelectionBackColor = Color.FromArgb(0, 192, 192)
            DGSites.RowHeadersDefaultCellStyle.SelectionBackColor = Color.FromArgb(0, 192, 192)
            DGSites.ForeColor = Color.Black

            ' The first number is the rows that passed the filters, and the second is one less
            ' than XSites.oItems.Count. With 12 rows shown and 41 items the title reads "Customer
            ' Sites  ( 12 / 40 )".
            lblSitesGridTitle.Text = "Customer Sites  ( " & TblSites.Rows.Count.ToString & " / " & (XSites.oItems.Count - 1).ToString & " )" 'Title Above Grid 
            SitesTab.Text = "Customer Sites (" & (XSites.oItems.Count - 1).ToString & ")"
            DGSites.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGSites.AutoResizeColumns()

            ' Row 0 is selected only when there is one, which avoids an index error on an empty
            ' result.
            If DGSites.RowCount > 0 Then
                DGSites.Rows(0).Selected = True
            End If

            'Hide Columns as needed
            DGSites.Columns("Site_ID").Visible = bAdminShowActualIDs
            DGSites.Columns("SID").Visible = DBPrefs.bShowIDs

            ' The selectors are refilled after every table load.
            LoadSelectorsSites()
        Catch ex As System.Exception
            ' The sort key is cleared on failure, so the next load falls back to the
            ' CustomerName+S.SiteName default instead of reusing a sort key that may have caused
            ' the error.
            strSortKeySites = ""
            MessageBox.Show("AllList LoadTableSites Problem: " & ex.Message)
        End Try

        ' This line sits outside the Try, so the record pointer shows even when the load failed.
        DGSites.RowHeadersVisible = True 'shows the current record pointer

    End Sub
    Public Sub initSites()

        ' The tab reloads only when something has set blnSitesChanged. The flag is cleared
        ' afterwards even if the load failed, because LoadTableSites catches its own exceptions.
        If blnSitesChanged Then
            LoadSelectorsSites()
            LoadTableSites()
        End If

        blnSitesChanged = False

    End Sub

    Private Sub DGSites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGSites.Click
        ' Clicking a cell and moving the current cell both refresh IDNoSites, so display and
        ' delete act on the row under the pointer.
        GetIDNo(DGSites, IDNoSites)
    End Sub

    Private Sub DGSites_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGSites.CurrentCellChanged
        GetIDNo(DGSites, IDNoSites)
    End Sub

    ''' <summary>
    ''' Handles both the Display button and a double-click on the grid. InitTables runs even when no
    ''' row was selected.
    ''' </summary>
    Private Sub btnDisplaySites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplaySites.Click, DGSites.DoubleClick
        Dim SFrm As New clsSite

        GetIDNo(DGSites, IDNoSites)

        ' An ID of 0 means no site was picked, so nothing is shown. The Add button passes 0 on
        ' purpose.
        If IDNoSites <> 0 Then
            SFrm.ItemID = IDNoSites
            SFrm.Show(SFrm.ItemID)
        End If

        InitTables()

    End Sub
    Private Sub btnDeleteSites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSites.Click

        Dim S As New clsSite

        GetIDNo(DGSites, IDNoSites)

        ' GetSite fills S and returns False when IDNoSites matches no site.
        If Not GetSite(IDNoSites, S) Then
            MessageBox.Show("No Site is currently selected.", "No Site selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The site is removed from XSites only when IsOkToRemoveFromDB(True) agrees. The tables
        ' are then rebuilt so the grid and counts update.
        If S.IsOkToRemoveFromDB(True) Then
            XSites.Remove(IDNoSites)
            InitItemsTables()
        End If

    End Sub
    Private Sub btnAddSites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSites.Click

        Dim SFrm As New clsSite

        SFrm.ItemID = 0
        SFrm.Show(SFrm.ItemID)
        InitTables()

    End Sub
    Private Sub cmbSiteNameSites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSiteName.SelectedIndexChanged
        ' ILoadedSites is 1 only once the selectors are filled, so filling the combos does not set
        ' off a reload for each SelectedIndexChanged event.
        If ILoadedSites = 1 Then
            LoadTableSites()
        End If
    End Sub
    Private Sub cmbCustomerSites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCustomerSites.SelectedIndexChanged
        If ILoadedSites = 1 Then
            LoadTableSites()
        End If
    End Sub
    Private Sub cmbSiteType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSiteType.SelectedIndexChanged
        If ILoadedSites = 1 Then
            LoadTableSites()
        End If
    End Sub
    Private Sub cmbClassSites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClassSites.SelectedIndexChanged
        If ILoadedSites = 1 Then
            LoadTableSites()
        End If
    End Sub
    Private Sub ScreenSetupSites()

        ' The selector group sits at the top and the grid fills the space between it and the
        ' button group, which is centred at the bottom. Example: a 800x600 area, selector height
        ' 100, button group 300x50 gives grid top 100, grid height 450, buttons at left 250 and
        ' top 550.
        IWidth = TC.DisplayRectangle.Width
        IHeight = TC.DisplayRectangle.Height

        grpSelSites.Left = 0
        grpSelSites.Top = 0
        grpSelSites.Width = IWidth

        ' Datagrid
        DGSites.Left = 0
        DGSites.Top = grpSelSites.Top + grpSelSites.Height
        DGSites.Left = 0
        DGSites.Width = IWidth
        DGSites.Height = IHeight - (DGSites.Top + grpBtnSites.Height + 0)

        ' Buttons
        grpBtnSites.Left = (IWidth - grpBtnSites.Width) \ 2
        grpBtnSites.Top = DGSites.Top + DGSites.Height + 0

    End Sub
    Private Sub SitesTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SitesTab.Click
        initSites()
    End Sub
    Private Sub btnDeleteSitesAllDisplayed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSitesAllDisplayed.Click

        Dim R As DataRow
        Dim I As Integer = -1
        Dim D As Integer

        If MessageBox.Show("Delete all Sites in the current Display List?", "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' Column 0 of each row is Site_ID, the first column in the select list. D counts only
            ' the sites ChkRemove reports as removed, so a refused site is not counted.
            For Each R In TblSites.Rows
                I = I + 1
                IDNoSites = R(0)
                If XSites.ChkRemove(IDNoSites) Then
                    D = D + 1
                End If
            Next R

            ' The tables are rebuilt only after the loop, so the rows being walked are not
            ' replaced partway through.
            InitItemsTables()
            If D > 0 Then
                MessageBox.Show(D.ToString & " Sites Deleted.", "Sites Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    Public Sub EmailSiteScheds(ByVal FileType As String)

        Dim oMsg As Net.Mail.MailMessage = Nothing
        Dim oClient As New Net.Mail.SmtpClient
        Dim SchedFileName As String = ""
        Dim MailAttachment As Net.Mail.Attachment
        Dim T As DataTable
        Dim aET As ET.clsETEleTab = Nothing
        Dim MailCount As Integer = 0

        SchedType = "Site"
        ' blnEECancel is checked after the prompts and after AskFileName below, so it is cleared
        ' here to stop a cancel from an earlier run ending this one.
        blnEECancel = False

        Dim MailOptionsForm As New formSiteSchedMailOptions
        MailOptionsForm.FileType = FileType
        ' Cancelling the options dialog leaves before any directory or site is chosen.
        If MailOptionsForm.ShowDialog = DialogResult.Cancel Then Exit Sub  'Display form to select Delivery vectors

        FileDirectory = Pref.SiteExDir
        If Not Pref.bExportUseDefaultDir Then
            Dim DirLoc As String = Pref.SiteExDir
            GetDirLoc(DirLoc, "Directory Location of Site Schedules.")
            ' An empty directory answer ends the run.
            If Len(DirLoc) = 0 Then Exit Sub
            FileDirectory = DirLoc
        End If

        If Pref.bExportSelectItems Then
            ' Fewer rows than one less than XSites.oItems.Count means filters are active.
            ' Answering yes clears them on frmAll2 before the user picks sites.
            If frmAll2.TblSites.Rows.Count < XSites.oItems.Count - 1 Then
                If AskYesNoCancel("Currently a Subset of Sites are Displayed." _
                    & ControlChars.NewLine & ControlChars.NewLine & "Select from All Sites?", _
                    "Sites to Select from", True) Then
                    frmAll2.btnShowAllSites.PerformClick()
                ElseIf blnEECancel Then
                    Exit Sub
                End If
            End If
            T = EtSelectSiteSiteContactes(aET, "")
        Else
            ' Without item selection, every site from the refreshed tables is mailed.
            frmAll2.InitAllTables()
            frmAll2.Show()
            T = frmAll2.TblSites
        End If

        ' PerformClick does nothing on a hidden tab, so the Assignments tab is shown first, as the exports do.
        frmAll2.TC.SelectedIndex = 6
        ' The full assignment list is shown only when both flags are set, so exported schedules
        ' are not cut down by assignment filters.
        If bAlwaysWriteSchedules And Pref.bAlwaysExportFullSchedules Then
            frmAll2.btnShowAllAsss.PerformClick()
        End If

        ' If SetupGmailServer fails the loop is skipped, and the summary then reports 0 mailed.
        If SetupGmailServer(oClient, oMsg, False) Then

            For Each R As DataRow In T.Rows
                ' S is the shared site variable that GetSite fills from the row's Site_ID in
                ' column 0.
                GetSite(Convert.ToInt32(R(0)), S)
                Try
                    ' A new message is made for each site, so recipients and attachments do not
                    ' carry over from the previous site.
                    oMsg = New Net.Mail.MailMessage
                    If S.SiteContactEmail.Length = 0 Then
                        ' OK skips only this site; Cancel sets blnEECancel and ends the loop.
                        If MessageBox.Show(S.Text & " SiteContact has no Email Address specified so this email will not be sent.", "Missing Email Address", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                            blnEECancel = True
                        End If
                        If blnEECancel Then Exit For
                        Continue For
                    End If

                    oMsg.To.Add(S.SiteContactEmail)
                    oMsg.From = New Net.Mail.MailAddress(Pref.AssignersGmailAddr)
                    oMsg.Subject = DBPrefs.TypeofWork & " Site Schedule for: " & S.Text

                    If FileType = "Calendar" Then
                        ' The Calendar branch hands the work to CalFunction and makes no
                        ' oClient.Send call here.
                        CalFunction(2, MailCount, Pref.bExportInform)
                    Else
                        If bAlwaysWriteSchedules Then
                            ' The schedule file is rewritten before it is looked up, so the
                            ' attachment is current.
                            AutoExportSiteSched(S, FileType)
                        End If

                        SchedFileName = SiteSchedFileName(FileType, S, False)

                        If Not File.Exists(SchedFileName) Then
                            ' When the expected file is missing the user can point to another one.
                            ' Cancel leaves the whole method and skips the summary; declining
                            ' skips this site.
                            Dim bFileFound As Boolean = AskFileName(SchedFileName, "Schedule for: " & S.Text, Pref.SiteExDir, FileType)
                            If blnEECancel Then Exit Sub
                            If Not bFileFound Then Continue For
                        End If

                        Try
                            ' Only Text files are embedded in the body, and only when the
                            ' preference is set. Every other case sends the file as an attachment.
                            If Pref.bEmailTextEmbed And FileType = "Text" Then
                                oMsg.Body = "<h1>" & DBPrefs.TypeofWork & " Site Schedule for: " & S.Text & "</h1>"

                                EmailTextCalEmbed(oMsg, SchedFileName)
                            Else
                                oMsg.Body = "In attached file please find " & DBPrefs.TypeofWork & " Site Schedule for: " & S.Text

                                MailAttachment = New Net.Mail.Attachment(SchedFileName)
                                oMsg.Attachments.Add(MailAttachment)
                            End If

                            If AskYesNoCancel("Mail " & FileType & " Schedule for: " & S.Text & ControlChars.NewLine _
                                           & "to: " & ControlChars.NewLine & ControlChars.NewLine _
                                           & S.SiteContactFirstname & " " & S.SiteContactLastname & _
                                        ControlChars.NewLine & "Email Address: " & S.SiteContactEmail & "?", "Mail Schedule", Pref.bExportInform) Then

                                Me.Cursor = Cursors.WaitCursor
                                ' MailCount rises only after Send returns, so it counts messages
                                ' actually handed to the server.
                                oClient.Send(oMsg)
                                Me.Cursor = Cursors.Default
                                MailCount += 1
                                If Pref.bExportInform Then
                                    MessageBox.Show("Mail sent with " & FileType & "  Schedule to: " & ControlChars.NewLine _
                                       & ControlChars.NewLine & S.SiteContactFirstname & " " & S.SiteContactLastname & _
                                    ControlChars.NewLine & "Email Address: " & S.SiteContactEmail, "Mail Sent.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            End If

                        Catch ex As System.Exception
                            ' A send or attachment error is reported and the loop goes on to the
                            ' next site.
                            ShowEmailErrorMessage(1, ex)
                        End Try
                    End If
                    If blnEECancel Then Exit For

                Catch ex As System.Exception
                    ' A failure anywhere else in the per-site steps ends up here as a missing-file
                    ' message, and the loop continues with the next row.
                    MessageBox.Show(SchedFileName & " was not found.", "Schedule File not found.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            Next

        End If

        If bAlwaysWriteSchedules Then
            ' The assignments combo is reset after schedules were written with the full list
            ' shown.
            ShowAllCmb(cmbSiteAsss)
        End If

        ' Both summaries report mailed against listed rows; for example 3 sent of 5 sites reads "3
        ' of 5".
        If blnEECancel Then
            MessageBox.Show("Canceled: Site Schedules Emailed." & ControlChars.NewLine _
                & ControlChars.NewLine & MailCount.ToString & " of " & T.Rows.Count.ToString & _
                  " Site Schedules were mailed.", "Email Site Schedules Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Completed: Site Schedules Emailed." & ControlChars.NewLine _
                & ControlChars.NewLine & MailCount.ToString & " of " & T.Rows.Count.ToString & _
                  " Site Schedules were mailed.", "Email Site Schedules Completed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub SitesTab_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SitesTab.Enter

    End Sub

    Private Sub btnShowAllSites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAllSites.Click
        ' Each index change can raise SelectedIndexChanged, and its handler reloads when
        ' ILoadedSites is 1. The final call still reloads when no index actually changed.
        cmbClassSites.SelectedIndex = 0
        cmbSiteName.SelectedIndex = 0
        cmbSiteType.SelectedIndex = 0
        cmbCustomerSites.SelectedIndex = 0
        If ILoadedSites = 1 Then LoadTableSites()

    End Sub

    Private Sub DGSites_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGSites.ColumnHeaderMouseClick
        Dim adderNames() As String = {"StreetAddr", "City", "State", "Zip"}
        Dim curKey As String = strSortKeySites
        ' The new key takes effect on the next LoadTableSites call, because this handler does not
        ' reload the table itself.
        strSortKeySites = TblSites.Columns.Item(e.ColumnIndex).ToString
        ' Address columns are qualified with the S alias so ORDER BY names the site table's
        ' columns.
        If adderNames.Contains(strSortKeySites) Then
            strSortKeySites = "S." & strSortKeySites
        End If

        If strSortKeySites = "CustomerName" Then strSortKeySites = "CustomerName+S.SiteName"
        ' strSortSql turns the grid's current SortOrder into the SQL direction text that is
        ' appended after the key.
        strSortDirSites = strSortSql(CInt(DGSites.SortOrder))
    End Sub

    Private Sub btnDeleteSitesAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSitesAll.Click

        Dim msg As String
        ' The wording warns when the grid shows fewer sites than the collection holds, because
        ' DeleteAllItems removes hidden ones too.
        If DGSites.RowCount <> XSites.oItems.Count - 1 Then
            msg = "Delete all Sites (Including Undisplayed Sites)?"
        Else
            msg = "Delete all Sites?"
        End If
        If MessageBox.Show(msg, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            XSites.DeleteAllItems()
            InitItemsTables()
            MessageBox.Show("All Sites Deleted.", "Sites Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    Public Sub LoadSelectorsJobs()

        Try
            ' ILoadedJobs stays 0 while the combos are filled, so their change handlers stay
            ' inactive; both the normal path and the Catch set it back to 1.
            ILoadedJobs = 0
            NumCombos = 6

            ' Both arrays are used from index 1 to NumCombos; index 0 stays empty. Each
            ' ActualFldNames entry is the SQL expression for the combo in the same slot.
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)

            ddlSelectDropDowns(1) = cmbJob_IDJobs
            ddlSelectDropDowns(2) = cmbStatusJobs
            ddlSelectDropDowns(3) = cmbDateJobs
            ddlSelectDropDowns(4) = cmbCustomerJobs
            ddlSelectDropDowns(5) = cmbSiteNameJobs
            ddlSelectDropDowns(6) = cmbSiteJobs

            ActualFldNames(1) = "J.DID"
            ActualFldNames(2) = "Status"
            ActualFldNames(3) = "JobStartDate"
            ActualFldNames(4) = "CustomerName"
            ActualFldNames(5) = "SiteName"
            ActualFldNames(6) = "(CustomerName+' '+Sitename)"

            Frm = "From ((WS_Jobs J left join WS_Sites S" & _
                " on J.Site_ID=S.Site_ID) left join WS_Customers C" & _
                " on S.Customer_ID=C.Customer_ID) "
            ' Whr ends with "And ", so whatever follows must be another condition; GetCmbWhr
            ' receives it together with each combo's field.
            Whr = " J.Cmp_ID = " & Cmp_ID.ToString & " And "

            ' The raw JobStartDate is selected beside the formatted text so the list can be
            ' ordered by real date and not by the display string.
            Sql = "Select Distinct JobStartDate," & Dbo.SqlFormatDate("JobStartDate", 1) & _
                "  as Job_Date " & Frm & GetCmbWhr(cmbDateJobs, ActualFldNames(3), Whr) & " Order by JobStartDate"
            LoadCombo(cmbDateJobs, Sql, "Job_Date", 1)

            ' On the first show the date filter defaults to today, but only when the combo holds
            ' more than one entry.
            If bFirstJobShow And cmbDateJobs.Items.Count > 1 Then
                cmbDateJobs.Text = Now.Date.ToString(Pref.Display_mmddyy)
                curJobStartDateSel = cmbDateJobs.Text
            End If

            Sql = "Select Distinct J.DID  " & Frm & GetCmbWhr(cmbJob_IDJobs, ActualFldNames(1), Whr)
            LoadCombo(cmbJob_IDJobs, Sql, "DID", 1)

            Sql = "Select Distinct Status " & Frm & GetCmbWhr(cmbStatusJobs, ActualFldNames(2), Whr)
            LoadCombo(cmbStatusJobs, Sql, "Status", 1)

            ' Customer_Id is included so two customers with the same name stay as separate
            ' DISTINCT rows; site names work the same way with Site_ID below.
            Sql = "Select Distinct CustomerName, C.Customer_Id " & Frm & _
                GetCmbWhr(cmbCustomerJobs, ActualFldNames(4), Whr)
            LoadCombo(cmbCustomerJobs, Sql, "CustomerName", 1)

            Sql = "Select Distinct SiteName, S.Site_ID " & Frm & _
                GetCmbWhr(cmbSiteNameJobs, ActualFldNames(5), Whr)
            LoadCombo(cmbSiteNameJobs, Sql, "SiteName", 1)

            Sql = "Select Distinct (CustomerName+' '+Sitename) as SiteFullName, S.Site_ID " & Frm & _
                GetCmbWhr(cmbSiteJobs, ActualFldNames(6), Whr)
            LoadCombo(cmbSiteJobs, Sql, "SiteFullname", 1)

            ' The function list is filled only while ILoaded is 0, so later reloads keep the
            ' user's choice.
            If ILoaded = 0 Then
                cmbFunctionsJobs.Items.Clear()
                cmbFunctionsJobs.Items.Add("Show All")
                cmbFunctionsJobs.Items.Add("Show Jobs without Assignments.")
                cmbFunctionsJobs.Items.Add("Show Jobs with inactive Employees.")
                cmbFunctionsJobs.SelectedIndex = 0
            End If
            ILoadedJobs = 1

        Catch ex As System.Exception
            ILoadedJobs = 1 'SelectIndexChanged Code can now work
            MessageBox.Show("LoadSelectors Jobs Exception: " & ex.Message)
        End Try
    End Sub

End Class
