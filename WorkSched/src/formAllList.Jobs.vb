' Backs the Jobs tab of the all-lists form and the file naming and auto-export helpers that the
' Assignments exports use. LoadTableJobs turns the Jobs filter combos, the sort key and the
' company ID into a grouped SQL query and binds the result to DGJobs. It is run again by initJobs,
' by filter changes and by date-column sorts, and filter changes also reload the Assignments grid.
' Several form-level fields are shared between steps: IDNoJobs is the selected job, ILoadedJobs
' gates reloads, and strSortKeyJobs and strSortDirJobs hold the sort. ITextOutputType is set by
' the file-name builders and then read by WriteTextField.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb
Imports System.Globalization
Imports System.IO

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

#Region "Jobs Form Data"
#End Region
#Region "Assignments Form Data"
#End Region

#Region "LoadTable and DGAsss Methods"

    ''' <summary>
    ''' Builds the query from the shared Sel, Fld, Frm, Lnk, Whr and Grp strings. It fetches
    ''' TblJobs, styles and sizes DGJobs, updates the counts in the titles, and then reloads the
    ''' selector combos.
    ''' </summary>
    Private Sub LoadTableJobs()
        Dim Grp As String = ""

        Try

            Sel = "Select distinct "
            ' The raw JobStartDate and JobEndDate columns are selected only so the query can sort
            ' on them, and they are removed after the fetch. Count(A.Job_ID) counts the joined
            ' assignment rows, so a job with no assignments shows 0 because COUNT skips the NULLs
            ' from the left join.
            Fld = "J.Job_ID,J.DID as JID,J.JobTitle,S1.CustomerName,T1.SiteName," +
                      Dbo.SqlFormatDate("J.JobStartDate", 1) + " as Job_StartDate," +
                      Dbo.SqlFormatDate("J.JobStartDate", 3) + "  as Job_StartTime," +
                      Dbo.SqlFormatDate("J.JobEndDate", 1) + " as Job_EndDate," +
                      Dbo.SqlFormatDate("J.JobEndDate", 3) + " as Job_EndTime," +
                      "J.JobStartDate,J.JobEndDate,Status,TeamTitle " +
                      ",Count(A.Job_ID) as Assigned "

            ' The company code is a constant literal, so it does not need to appear in the Group
            ' by list.
            If bAddCompanyCode Then Fld &= ",'" & Company_Code & "' as Company_Code "

            Frm = " from "
            Lnk = "((((WS_Jobs J left join WS_Assignments A on A.Job_ID=J.Job_ID)" +
                  " left join WS_Sites T1 on J.Site_ID=T1.Site_ID)" +
                  " left join WS_Customers S1 on T1.Customer_ID=S1.Customer_ID)" +
                  " left join WS_Teams T on T.Team_ID=J.Team_ID) "
            ' Every non-aggregate column in Fld must also be listed here; a new field added to Fld
            ' without being added here breaks the query.
            Grp = " Group by J.Job_ID,J.DID,J.JobTitle,S1.CustomerName,T1.SiteName,J.JobStartDate,J.JobEndDate,Status,TeamTitle "

            ' Index 1 keeps jobs with no assignments. Index 2 keeps jobs with at least one
            ' assigned employee whose ActiveFlag is 'N'. Any other index only requires a nonzero
            ' Job_ID, which gives the later filters a Where clause to append "and" terms to.
            If cmbFunctionsJobs.SelectedIndex = 1 Then

                Whr = "Where (Select count(*) from WS_Assignments A where A.Job_ID=J.Job_ID) = 0 "
            ElseIf cmbFunctionsJobs.SelectedIndex = 2 Then
                Whr = "Where (Select count(*) from WS_Assignments A Left Join WS_Employees E on A.Employee_ID=E.Employee_ID where A.Job_ID=J.Job_ID and E.ActiveFlag='N') > 0 "
            Else
                Whr = "Where (J.Job_ID <> 0) "
            End If

            ' Val followed by CInt turns non-numeric text into 0 instead of throwing, so such text
            ' matches DID 0.
            If cmbJob_IDJobs.Text <> "ALL" Then Whr = Whr + " and J.DID=" + CInt(Val(cmbJob_IDJobs.Text)).ToString + " "
            ' Doubling single quotes keeps a name that contains an apostrophe inside the SQL
            ' string literal.
            If cmbStatusJobs.Text <> "ALL" Then Whr = Whr + " and Status='" + cmbStatusJobs.Text.Replace("'", "''") + "' "

            If Not cmbDateJobs.Text = "ALL" Then

                ' The date text must match Pref.Display_mmddyy exactly, or ParseExact throws and
                ' the Catch below reports it. d2 is midnight of the following day.
                dy = DateTime.ParseExact(cmbDateJobs.Text, Pref.Display_mmddyy, DateTimeFormatInfo.InvariantInfo)
                d2 = dy.AddDays(1)

                ' With D as the chosen day: index 0 gives starts on or after D, index 2 gives
                ' starts before D, index 3 gives starts up to midnight after D, and any other
                ' index (such as 1) gives starts between midnight of D and midnight of D+1.
                If ddlJobsOnOrAfter.SelectedIndex = 0 Then
                    Whr &= " and (J.JobStartDate >= " + Dbo.SqlDate(dy) + ") "
                ElseIf ddlJobsOnOrAfter.SelectedIndex = 2 Then
                    Whr &= " and (J.JobStartDate < " + Dbo.SqlDate(dy) + ") "
                ElseIf ddlJobsOnOrAfter.SelectedIndex = 3 Then
                    Whr &= " and (J.JobStartDate <= " + Dbo.SqlDate(d2) + ") "
                Else
                    Whr &= " and (J.JobStartDate between " + Dbo.SqlDate(dy) + " and " +
                           Dbo.SqlDate(d2) + ") "
                End If

            End If

            If cmbCustomerJobs.Text <> "ALL" Then Whr = Whr + " and (S1.CustomerName='" + cmbCustomerJobs.Text.Replace("'", "''") + "') "

            If cmbSiteNameJobs.Text <> "ALL" Then Whr = Whr + " and (T1.SiteName='" + cmbSiteNameJobs.Text.Replace("'", "''") + "') "

            ' This matches the combined customer and site text, which is the customer name, one
            ' space, then the site name.
            If cmbSiteJobs.Text <> "ALL" Then Whr = Whr + " and ((S1.CustomerName+' '+T1.SiteName)='" + cmbSiteJobs.Text.Replace("'", "''") + "') "

            ' An empty key, or any key naming JobStartDate, sorts by the raw J.JobStartDate
            ' column. The grid key "JID" is mapped back to J.DID, because the alias cannot be used
            ' in Order by.
            If strSortKeyJobs.Length = 0 Or strSortKeyJobs.Contains("JobStartDate") Then strSortKeyJobs = "J.JobStartDate"
            If strSortKeyJobs = "JID" Then strSortKeyJobs = "J.DID"

            ' The company filter is always appended, so only the current Cmp_ID's jobs are listed.
            Whr &= " and J.Cmp_ID=" & Cmp_ID.ToString

            Ord = " Order by " + strSortKeyJobs + strSortDirJobs

            Sql = Sel + Fld + Frm + Lnk + Whr + Grp
            ' Order by is added only when the key appears in the select list. For example,
            ' "J.JobStartDate" is added, but a key not present in Fld leaves the row order to the
            ' database.
            If Fld.Contains(strSortKeyJobs) Then Sql &= Ord
            TblJobs = Dbo.GetTab(Sql, "JobL1")

            ' These are dropped after the fetch so the grid shows only the formatted date and time
            ' columns.
            TblJobs.Columns.Remove("JobStartDate")
            TblJobs.Columns.Remove("JobEndDate")

            grpBtnJobs.BackColor = Color.FromArgb(192, 192, 255)
            grpSelJobs.BackColor = Color.FromArgb(192, 192, 255)
            DGJobs.DataSource = TblJobs
            JobsTab.BackColor = Color.FromArgb(192, 192, 255)

            DGJobs.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(192, 192, 255)
            DGJobs.BackgroundColor = Color.FromArgb(192, 192, 255)
            DGJobs.RowsDefaultCellStyle.SelectionBackColor = Color.Blue
            DGJobs.RowHeadersDefaultCellStyle.SelectionBackColor = Color.FromArgb(128, 128, 255)
            DGJobs.ForeColor = Color.Black

            ' The total is XJobs.oItems.Count minus one. For example, 12 matching rows with 41
            ' items gives "Jobs  ( 12 / 40 )".
            lblJobsGridTitle.Text = "Jobs  ( " & TblJobs.Rows.Count.ToString & " / " & (XJobs.oItems.Count - 1).ToString & " )"
            JobsTab.Text = "Jobs (" & (XJobs.oItems.Count - 1).ToString & ")"

            DGJobs.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGJobs.AutoResizeColumns()

            If DGJobs.RowCount > 0 Then DGJobs.Rows(0).Selected = True

            ' Job_ID stays in the table even when hidden; the delete handlers read it from cell 0
            ' and column 0.
            DGJobs.Columns("Job_ID").Visible = bAdminShowActualIDs
            DGJobs.Columns("JID").Visible = DBPrefs.bShowIDs

            LoadSelectorsJobs()

        Catch ex As Exception
            ' Clearing the key makes the next load fall back to sorting by J.JobStartDate.
            strSortKeyJobs = ""
            MessageBox.Show("AllList LoadTableJobs Problem: " + ex.Message)
        End Try
        ' This runs whether or not the load failed.
        DGJobs.RowHeadersVisible = True

    End Sub

    ''' <summary>
    ''' Replaces the grid's Ref1 column with an editable combo column at index 3 that lists employee
    ''' names. The grid must already have a "Ref1" column, because Columns.Remove by name throws
    ''' when none exists.
    ''' </summary>
    Sub TestingRowEditing()

        '         http://msdn.microsoft.com/en-us/library/7tas5c80.aspx

        DGJobs.ReadOnly = False

        DGJobs.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DGJobs.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DGJobs.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        DGJobs.AllowUserToAddRows = False
        DGJobs.AllowUserToDeleteRows = False

        DGJobs.Columns.Remove("Ref1")

        Dim Ref1Combo As DataGridViewComboBoxColumn = CreateComboBoxColumn()
        SetAlternateChoicesUsingDataSource(Ref1Combo)
        Ref1Combo.HeaderText = "Ref1"

        DGJobs.Columns.Insert(3, Ref1Combo)

    End Sub

    ''' <summary>
    ''' DataPropertyName "Ref1" binds the combo cell to the Ref1 column of the grid's data source.
    ''' </summary>
    Private Function CreateComboBoxColumn() As DataGridViewComboBoxColumn
        Dim column As New DataGridViewComboBoxColumn()
        column.Name = "Ref1"
        column.DataPropertyName = "Ref1"
        column.HeaderText = "Ref1"
        column.DropDownWidth = 160
        column.Width = 90
        column.MaxDropDownItems = 10
        column.FlatStyle = FlatStyle.Flat
        Return column
    End Function


    ' Use a DataSource to specify DataGridViewComboBoxColumn choices. Refer to the topic "How to: 
    ' Map Foreign Key Values to Descriptions in the DataGridView Control 
    ' (Windows Forms)" for information on retrieving alternate titles from a related database table.
    Private Sub SetAlternateChoicesUsingDataSource(ByRef comboboxColumn As DataGridViewComboBoxColumn)
        ' Use a Data Adapter to retrieve alternate titles data from the Employees table.

        ' Assign the data array as the comboboxColumn list source.
        Dim dt As DataTable = RetrieveAlternativeTitles()
        ' Value and display members are both Ref1, so the cell stores the "Lastname, Firstname"
        ' text rather than the Employee_ID.
        With comboboxColumn
            .DataSource = dt
            .ValueMember = dt.Columns("Ref1").ToString
            .DisplayMember = dt.Columns("Ref1").ToString
        End With
    End Sub

    Private Function RetrieveAlternativeTitles() As DataTable
        ' Only employees of the current Cmp_ID are offered.
        Return Populate("SELECT Employee_ID, Lastname + ', ' + Firstname as Ref1 FROM WS_Employees Where Cmp_ID=" & Cmp_ID.ToString)
    End Function

    ''' <summary>
    ''' OleDbDataAdapter.Fill opens the connection if it is closed and restores that state
    ''' afterwards. The invariant locale keeps comparisons and formatting independent of the user's
    ''' culture.
    ''' </summary>
    Private Function Populate(ByVal sqlCommand As String) As DataTable
        Dim command As New OleDbCommand(sqlCommand, Dbo.cnn)
        Dim adapter As New OleDbDataAdapter
        adapter.SelectCommand = command
        Dim table As New DataTable()
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        adapter.Fill(table)
        Return table
    End Function


    ''' <summary>
    ''' Because a DataError handler is attached, DataGridView does not show its default error dialog
    ''' for binding and formatting errors.
    ''' </summary>
    Private Sub DGJobs_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGJobs.DataError

    End Sub

    Private Sub DGJobs_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGJobs.RowEnter

    End Sub

    Private Sub DGJobs_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

#End Region

#Region " Jobs Tab Events & Methods"

    ''' <summary>
    ''' Reloads only when blnJobsChanged is set, then clears the flag so that returning to the tab
    ''' does not query again. LoadTableJobs also calls LoadSelectorsJobs itself.
    ''' </summary>
    Public Sub initJobs()

        If blnJobsChanged Then '  Load Jobs

            LoadSelectorsJobs()

            LoadTableJobs()
        End If

        blnJobsChanged = False

    End Sub

    Private Sub DGJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetIDNo(DGJobs, IDNoJobs)
    End Sub

    ''' <summary>
    ''' Keeps IDNoJobs in step with the current cell, so the button handlers act on the row the user
    ''' moved to.
    ''' </summary>
    Private Sub DGJobs_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGJobs.CurrentCellChanged
        GetIDNo(DGJobs, IDNoJobs)
    End Sub

    ''' <summary>
    ''' Handles both the Display button and a double-click on the grid. An ID of 0 opens nothing,
    ''' but InitTables still runs.
    ''' </summary>
    Private Sub btnDisplayJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDisplayJobs.Click, DGJobs.DoubleClick ' User Click

        Try

            Dim S As New clsJob
            GetIDNo(DGJobs, IDNoJobs)   ' Get the latest selected ID No.
            If IDNoJobs <> 0 Then
                S.ItemID = IDNoJobs
                S.Show(S.ItemID)
            End If

            InitTables()

        Catch ex As Exception
            MessageBox.Show("Unexpected Exception: " & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnDeleteJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteJobs.Click
        Dim Gjob As New clsJob
        Dim IDsToDelete As ArrayList

        ' With rows selected, each selected job is deleted. Otherwise only the current row's job
        ' is deleted.
        If DGJobs.SelectedRows.Count > 0 Then

            IDsToDelete = New ArrayList
            IDsToDelete.Clear()

            ' The IDs are copied to a fixed list first, so the deletions work from that list
            ' rather than the live SelectedRows collection.
            For Each SRow As DataGridViewRow In DGJobs.SelectedRows
                IDsToDelete.Add(Convert.ToInt32(SRow.Cells(0).Value.ToString))
            Next

            For Each ID As Integer In IDsToDelete
                IDNoJobs = ID
                DeleteJob(IDNoJobs)
                ' When blnEECancel is set, the loop stops and the remaining selected jobs are left
                ' undeleted.
                If blnEECancel Then Exit Sub
            Next

        Else
            GetIDNo(DGJobs, IDNoJobs)
            DeleteJob(IDNoJobs)
        End If

    End Sub

    ''' <summary>
    ''' GetJob fills the form-level G and returns False when the ID matches no job. The job is
    ''' removed and the tables are rebuilt only after the user answers yes.
    ''' </summary>
    Private Sub DeleteJob(ByVal IDNoJobs As Integer)

        If Not GetJob(IDNoJobs, G) Then  ' If No Item Selected in List Box
            MessageBox.Show("No Job is currently selected.", "No Job selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If AskYesNoCancel("Delete the Job: " & G.Text & "?", "Delete the Job?", True) Then
            DeleteJobA(G)
            InitItemsTables()
        End If

    End Sub

    ''' <summary>
    ''' Removes the job from XJobs. When the preference is on, it collects the assigned employees
    ''' and sends each of them a deleted-job email through frmMain.
    ''' </summary>
    Private Sub DeleteJobA(ByVal Gjob As clsJob)

        XJobs.Remove(Gjob.ID)

        If DBPrefs.bSendDeletedAssignmentEmails Then
            Gjob.GetEmpsAssignedFromAssignments()
            frmMain.EmailEmpJob(Gjob.EmpsAssigned, Gjob, MailItemType.Deleted)
        End If

    End Sub

    ''' <summary>
    ''' Shows a clsJob with ItemID 0, where the Display button passes the selected job's ID, then
    ''' rebuilds the tables.
    ''' </summary>
    Private Sub btnAddJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddJobs.Click
        Dim S As New clsJob()

        S.ItemID = 0
        S.Show(S.ItemID)

        InitTables()
    End Sub


    ''' <summary>
    ''' One handler serves all seven Jobs filter combos.
    ''' </summary>
    Private Sub cmb_Jobs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles cmbSiteNameJobs.SelectedIndexChanged, cmbJob_IDJobs.SelectedIndexChanged, _
                                cmbStatusJobs.SelectedIndexChanged, cmbCustomerJobs.SelectedIndexChanged, _
                                cmbFunctionsJobs.SelectedIndexChanged, cmbSiteJobs.SelectedIndexChanged, _
                                cmbDateJobs.SelectedIndexChanged

        Dim cmb As ComboBox

        ' Changes are acted on only when ILoadedJobs is 1, so setting the combos while it has any
        ' other value triggers no reload.
        If ILoadedJobs = 1 Then

            cmb = sender

            ' Each filter is copied to the matching Assignments combo only when that combo lists
            ' the same text. cmbFunctionsJobs has no counterpart and is not copied.
            If cmb Is cmbJob_IDJobs Then
                If cmbJob_IDAsss.Items.Contains(cmbJob_IDJobs.Text) Then
                    cmbJob_IDAsss.Text = cmbJob_IDJobs.Text
                End If
            ElseIf cmb Is cmbCustomerJobs Then
                If cmbCustomerAsss.Items.Contains(cmbCustomerJobs.Text) Then
                    cmbCustomerAsss.Text = cmbCustomerJobs.Text
                End If
            ElseIf cmb Is cmbSiteNameJobs Then
                If cmbSiteNameAsss.Items.Contains(cmbSiteNameJobs.Text) Then
                    cmbSiteNameAsss.Text = cmbSiteNameJobs.Text
                End If
            ElseIf cmb Is cmbSiteJobs Then
                If cmbSiteAsss.Items.Contains(cmbSiteJobs.Text) Then
                    cmbSiteAsss.Text = cmbSiteJobs.Text
                End If
            ElseIf cmb Is cmbDateJobs Then
                ' The chosen date is also kept in curJobStartDateSel.
                curJobStartDateSel = cmbDateJobs.Text
                If cmbDateAsss.Items.Contains(cmbDateJobs.Text) Then
                    cmbDateAsss.Text = cmbDateJobs.Text
                End If
            ElseIf cmb Is cmbStatusJobs Then
                If cmbStatusAsss.Items.Contains(cmbStatusJobs.Text) Then
                    cmbStatusAsss.Text = cmbStatusJobs.Text
                End If
            End If

            ' Both grids are reloaded, the Assignments grid first, so the two tabs show the same
            ' filter.
            LoadTableAsss(False) ' Load Assignments Table

            LoadTableJobs()


        End If

    End Sub

    ''' <summary>
    ''' Stacks the selector group at the top, the grid below it, and the centred button group under
    ''' the grid. For example, with IHeight 600, a selector height of 100 and a button height of 50,
    ''' the grid spans 100 to 550 and the buttons start at 550.
    ''' </summary>
    Private Sub ScreenSetupJobs()

        grpSelJobs.Left = 0
        grpSelJobs.Top = 0
        grpSelJobs.Width = IWidth

        DGJobs.Left = 0
        DGJobs.Top = grpSelJobs.Top + grpSelJobs.Height
        DGJobs.Width = IWidth
        DGJobs.Height = IHeight - (DGJobs.Top + grpBtnJobs.Height + 0)

        grpBtnJobs.Left = (IWidth - grpBtnJobs.Width) \ 2
        grpBtnJobs.Top = DGJobs.Top + DGJobs.Height + 0

    End Sub

    ''' <summary>
    ''' Writes one field in the current ITextOutputType. The caller passes bAddDelimiter as False
    ''' for the last column of a row.
    ''' </summary>
    Public Sub WriteTextField(ByVal Sw As StreamWriter, ByVal str As String, ByVal bAddDelimiter As Boolean, ByVal ICol As Integer)

        If ITextOutputType = TextOutputType.FORMATTED Then 'fixed length
            ' This builds a left-aligned, padded composite format. For example, a width of 12
            ' gives "{0,-12:A}". String does not implement IFormattable, so the A specifier has no
            ' effect.
            Sw.Write("{0,-" & IColWid(ICol).ToString.Trim & ":A}", str)
        ElseIf ITextOutputType = TextOutputType.HTML Then
            ' Column 0 opens the table row, and the last field, where bAddDelimiter is False,
            ' closes it.
            If ICol = 0 Then Sw.Write("<tr>")
            Sw.Write("<td>" & IIf(bTextOutputTypeBold, "<b>", "") & str & IIf(bTextOutputTypeBold, "</b>", "") & "</td>")
            If Not bAddDelimiter Then Sw.Write("</tr>")
        Else 'Not Fixed Length so output with Output Delimiter
            Sw.Write(str)
            ' The delimiter goes after every field except the last, so no trailing separator is
            ' written.
            If bAddDelimiter Then Sw.Write(EEDel)
        End If

    End Sub

    Private Sub JobsTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JobsTab.Click

        initJobs()

    End Sub

    Private Sub btnDeleteJobsAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteJobsAll.Click

        Dim Gjob As New clsJob
        Dim iCnt As Integer = -1, sText As String
        Dim bSendEmail As Boolean = False

        ' The prompt says undisplayed jobs are included when the grid holds fewer rows than the
        ' XJobs total (oItems.Count minus one).
        If DGJobs.RowCount <> XJobs.oItems.Count - 1 Then
            sText = "Delete all Jobs (Including Undisplayed Jobs)?"
        Else
            sText = "Delete all Jobs?"
        End If

        If MessageBox.Show(sText, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The email question is asked only when the deleted-assignment email preference is on;
            ' otherwise no emails are sent.
            If DBPrefs.bSendDeletedAssignmentEmails Then bSendEmail = MessageBox.Show("Send Deleted Job Emails to each Employee Assigned to these Jobs?", "Send Emails Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes

            If bSendEmail Then
                ' The keys are copied into a new list first, because DeleteJobA removes entries
                ' from XJobs.oItems while the loop runs. The form-level IDNoJobs serves as the
                ' loop variable.
                For Each IDNoJobs In New ArrayList(XJobs.oItems.Keys)
                    iCnt += 1
                    If GetJob(IDNoJobs, Gjob) Then
                        DeleteJobA(Gjob)
                    End If
                Next
            Else
                ' Without emails, every job is dropped in one call instead of one at a time.
                XJobs.DeleteAllItems()
            End If

            InitItemsTables()

            MessageBox.Show("All Jobs Deleted.", "Jobs Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Clicks beyond the end of strColumnsJobs are ignored.
    ''' </summary>
    Private Sub DGJobs_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGJobs.ColumnHeaderMouseClick

        If e.ColumnIndex <= strColumnsJobs.Length - 1 Then

            strSortKeyJobs = strColumnsJobs(e.ColumnIndex).ToString
            ' Date columns are sorted by the database: each click flips between " Asc" and "
            ' Desc", copies the sort to the Assignments tab and reloads both grids.
            If strSortKeyJobs.Contains("JobStartDate") Or strSortKeyJobs.Contains("JobEndDate") Then
                If strSortDirJobs = " Asc" Then
                    strSortDirJobs = " Desc"
                Else
                    strSortDirJobs = " Asc"
                End If
                strSortKeyAsss = strSortKeyJobs
                strSortDirAsss = strSortDirJobs
                LoadTableJobs()
                LoadTableAsss(False)
            Else
                ' For other columns, the direction comes from the grid's current SortOrder. DGAsss
                ' is sorted in memory only when it has a column with the same name.
                strSortDirJobs = strSortSql(DGJobs.SortOrder)

                If DGAsss.Columns.Contains(DGJobs.Columns(e.ColumnIndex).Name) Then
                    strSortKeyAsss = strSortKeyJobs
                    strSortDirAsss = strSortDirJobs
                    DGAsss.Sort(DGAsss.Columns(DGJobs.Columns(e.ColumnIndex).Name), CInt(IIf(strSortDirAsss.Trim.ToLower = "asc", ListSortDirection.Ascending, ListSortDirection.Descending)))
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes only the jobs currently in TblJobs, that is, those matching the active filters, and
    ''' reports how many were removed.
    ''' </summary>
    Private Sub btnDeleteJobsAllDisplayed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteJobsAllDisplayed.Click

        Dim Gjob As New clsJob
        Dim DRow As DataRow
        Dim iCnt As Integer = -1, iDel As Integer
        Dim bSendEmail As Boolean = False

        If MessageBox.Show("Delete all Jobs in the current Display List?", "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If DBPrefs.bSendDeletedAssignmentEmails Then bSendEmail = MessageBox.Show("Send Deleted Job Emails to each Employee Assigned to these Jobs?", "Send Emails Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes

            For Each DRow In TblJobs.Rows
                iCnt += 1
                ' Column 0 of TblJobs is J.Job_ID, the first field in the select list.
                IDNoJobs = DRow(0)
                If bSendEmail Then
                    If GetJob(IDNoJobs, Gjob) Then
                        DeleteJobA(Gjob)
                        iDel += 1
                    End If
                Else
                    ' ChkRemove's result decides whether this row counts toward the deleted total.
                    If XJobs.ChkRemove(IDNoJobs) Then
                        iDel += 1
                    End If
                End If
            Next

            InitItemsTables()

            ' The count message appears only when at least one job was removed.
            If iDel > 0 Then MessageBox.Show(iDel.ToString & " Jobs Deleted.", "Jobs Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Resets every Jobs filter combo to its first entry. Each change can trigger a reload through
    ''' the shared handler, and the final call also covers the case where no index actually changed.
    ''' </summary>
    Private Sub btnShowJobs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShowAllJobs.Click
        cmbJob_IDJobs.SelectedIndex = 0
        cmbStatusJobs.SelectedIndex = 0
        cmbDateJobs.SelectedIndex = 0
        cmbCustomerJobs.SelectedIndex = 0
        cmbSiteNameJobs.SelectedIndex = 0
        cmbSiteJobs.SelectedIndex = 0
        cmbFunctionsJobs.SelectedIndex = 0

        If ILoadedJobs = 1 Then
            LoadTableJobs()
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Builds the schedule file path for one employee from FileDirectory and the employee's
    ''' Firstname and Lastname. For example, text output gives "&lt;dir&gt;\First_Last_Sched.txt".
    ''' Calendar output replaces the whole name and adds the month.
    ''' </summary>
    Public Function EmpSchedFileName(ByVal FileType As String, ByVal E As clsEmployee, ByVal bDeleteExisting As Boolean) As String
        Dim retStr As String

        retStr = FileDirectory & "\" & E.Firstname & "_" & E.Lastname & "_Sched."
        If FileType.ToLower = "excel" Then
            retStr &= Pref.ExcelExt
        ElseIf FileType.ToLower = "calendar" Then
            ' Cal.IMonth is 1-based, so subtracting 1 indexes strMonths from zero.
            retStr = FileDirectory & "\" & E.Firstname & "_" & E.Lastname & "_" & Cal.strMonths(Cal.IMonth - 1) & "_Sched_Cal."

            If Pref.bCalFilesAsHtml Then retStr &= "html" Else retStr &= "jpg"

        ElseIf bTextFilesAsHtml Then
            ITextOutputType = TextOutputType.HTML
            retStr &= "html"
        Else
            retStr &= "txt"
        End If

        ' The existing file is deleted only when the caller asks, the auto-replace preference is
        ' on and the file exists. A failure is reported, and the path is returned anyway.
        If bDeleteExisting Then
            Try
                If Pref.bExportAutoReplaceFiles And File.Exists(retStr) Then File.Delete(retStr)
            Catch ex As Exception
                MessageBox.Show("Problem Deleting File: " & retStr & vbCrLf & vbCrLf & ex.Message)
            End Try
        End If

        EmpSchedFileName = retStr

    End Function

    ''' <summary>
    ''' Works like EmpSchedFileName but names the file from the site's Text.
    ''' </summary>
    Public Function SiteSchedFileName(ByVal FileType As String, ByVal S As clsSite, ByVal bDeleteExisting As Boolean) As String
        Dim retStr As String

        retStr = FileDirectory & "\" & S.Text & "_Sched."
        If FileType.ToLower = "excel" Then
            retStr &= Pref.ExcelExt
        ElseIf FileType.ToLower = "calendar" Then
            retStr = FileDirectory & "\" & S.Text & "_" & Cal.strMonths(Cal.IMonth - 1) & "_Sched_Cal."

            If Pref.bCalFilesAsHtml Then retStr &= "html" Else retStr &= "jpg"

        ElseIf bTextFilesAsHtml Then
            ITextOutputType = TextOutputType.HTML
            retStr &= "html"
        Else
            retStr &= "txt"
        End If

        If bDeleteExisting Then
            Try
                If Pref.bExportAutoReplaceFiles And File.Exists(retStr) Then File.Delete(retStr)
            Catch ex As Exception
                MessageBox.Show("Problem Deleting File: " & retStr & vbCrLf & vbCrLf & ex.Message)
            End Try
        End If

        SiteSchedFileName = retStr

    End Function

    Public Function AutoExportEmpSched(ByVal E As clsEmployee, ByVal FileType As String) As Boolean
        Dim FileName As String = "", ICnt As Integer
        Try
            ' blnEEAsk is cleared before the export runs.
            blnEEAsk = False

            ' FindStringExact returns -1 when there is no match. Because the test is "> 0", a
            ' match at index 0 also falls through to the reload branch.
            If frmAll2.cmbRefAsss.FindStringExact(E.Text) > 0 Then
                frmAll2.cmbRefAsss.Text = E.Text
            ElseIf ILoadedAsss = 1 Then
                LoadTableAsss(True)
            End If

            ' Passing True deletes an existing file of the same name first, subject to the
            ' auto-replace preference.
            FileName = EmpSchedFileName(FileType, E, True)
            frmAll2.WrtAssignmentsXlsTxtCal(FileName, FileType, False, ICnt)

            ' Returns True once the write completes, or False after showing the error message.
            Return True
        Catch ex As Exception
            MessageBox.Show("Problem AutoExporting File: " & FileName & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Public Function AutoExportSiteSched(ByVal S As clsSite, ByVal FileType As String) As Boolean
        Dim FileName As String = "", ICnt As Integer
        Try
            blnEEAsk = False
            ' Same flow as AutoExportEmpSched, selecting the site in cmbSiteAsss instead of the
            ' employee.
            If frmAll2.cmbSiteAsss.FindStringExact(S.Text) > 0 Then
                frmAll2.cmbSiteAsss.Text = S.Text
            ElseIf ILoadedAsss = 1 Then
                LoadTableAsss(True)
            End If

            ' The site's file name comes from SiteSchedFileName, and the output is written through
            ' the same frmAll2 writer.
            FileName = SiteSchedFileName(FileType, S, True)
            frmAll2.WrtAssignmentsXlsTxtCal(FileName, FileType, False, ICnt)

            Return True
        Catch ex As Exception
            MessageBox.Show("Problem AutoExporting File: " & FileName & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

End Class
