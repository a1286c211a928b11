' Drives the Assignments tab of the all-list form. Filter combos are filled from distinct values
' of an assignment, job, employee, site and customer join, and their selections become the WHERE
' clause that fills the DGAsss grid. LoadSelectorsAsss fills the combos while ILoadedAsss is 0, so
' their change handler does not fire a reload. A combo change copies the choice to the matching
' Jobs-tab combo and reloads both tables. LoadTableAsss can also bulk-mark the displayed rows paid
' or not paid, or total the unpaid pay, before binding the grid and rebuilding the selectors. The
' delete handlers remove assignments from clsGlobals.XAsss and from their job's Assignments
' collection, and can optionally email the employee.
Option Explicit On

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data
Imports VB = Microsoft.VisualBasic

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the eight selector combos and, on the form's first load, the functions combo. Each
    ''' combo query selects distinct values from the shared Frm join, followed by whatever GetCmbWhr
    ''' returns for that combo, its field expression and the company filter in Whr.
    ''' </summary>
    Public Sub LoadSelectorsAsss()
        Try
            ' cmb_Asss_SelectedIndexChanged does nothing unless ILoadedAsss is 1. Each LoadCombo
            ' below changes items and text, and without this guard every change would trigger a
            ' full table reload.
            ILoadedAsss = 0 'cause selectors not to invoke stuff

            ' ReDim to NumCombos gives indexes 0 to 8. Only 1 to 8 are filled, and the same index
            ' links a combo with its field expression in the two parallel arrays.
            NumCombos = 8
            ReDim ActualFldNames(NumCombos)

            ReDim ddlSelectDropDowns(NumCombos)

            'Note: There is a parallel ddl for each of the selector Combos.
            ddlSelectDropDowns(1) = cmbJob_IDAsss
            ddlSelectDropDowns(2) = cmbJobTitleAsss
            ddlSelectDropDowns(3) = cmbStatusAsss
            ddlSelectDropDowns(4) = cmbDateAsss
            ddlSelectDropDowns(5) = cmbRefAsss
            ddlSelectDropDowns(6) = cmbSiteAsss
            ddlSelectDropDowns(7) = cmbCustomerAsss
            ddlSelectDropDowns(8) = cmbSiteNameAsss

            'There is also a parallel array of the actual field names (or expressions)
            ActualFldNames(1) = "J.DID"
            ActualFldNames(2) = "J.JobTitle"
            ActualFldNames(3) = "J.Status"
            ' Left unqualified, unlike the others, so it matches the bare JobStartDate column that
            ' the date combo query selects and orders by.
            ActualFldNames(4) = "JobStartDate"                      'V1.4.0
            ' Built the same way as the FullName column of the employee combo, so a selected name
            ' compares equal to this expression.
            ActualFldNames(5) = "E.Lastname+', '+E.Firstname"       'V1.2.12
            ' Customer and site name joined by one space, the same form as the SiteFullName combo
            ' items and the site filter in LoadTableAsss.
            ActualFldNames(6) = "C.CustomerName+' '+S.Sitename"
            ActualFldNames(7) = "C.CustomerName"
            ActualFldNames(8) = "S.SiteName"


            'The From.  From is needed for Combos, so defined separately here
            Frm = " From ((((WS_Assignments A left join WS_Employees E on A.Employee_ID=E.Employee_ID) left join WS_Jobs J on A.Job_ID=J.Job_ID) left join WS_Sites S on J.Site_ID=S.Site_ID) left join WS_Customers C on S.Customer_ID=C.Customer_ID) "

            'The Default Where
            Whr = " A.Cmp_ID=" & clsGlobals.Cmp_ID.ToString & " and "

            'MOD START V6.0.07K
            Sql = "Select Distinct JobStartDate," & clsGlobals.Dbo.SqlFormatDate("JobStartDate", 1) & " as Job_Date " & Frm & GetCmbWhr(cmbDateAsss, ActualFldNames(4), Whr) & " Order by JobStartDate "
            'MOD END V6.0.07K
            clsGlobals.LoadCombo(cmbDateAsss, Sql, "Job_Date", 1)

            'V3.6.50B
            If (clsGlobals.bFirstJobShow And cmbDateAsss.Items.Count > 1) Then
                ' Only on the first show, and only when the date combo has more than one item, is
                ' the Jobs-tab date copied here. The empty Catch ignores any failure to set Text.
                Try
                    cmbDateAsss.Text = cmbDateJobs.Text '=FirstDate
                Catch
                End Try
            End If
            ' Cleared so that later rebuilds keep the user's own date choice and do not copy the
            ' Jobs date again.
            clsGlobals.bFirstJobShow = False

            ' Job numbers come from J.DID, the displayed job ID, not the internal Job_ID key.
            Sql = "Select Distinct J.DID " & Frm & GetCmbWhr(cmbJob_IDAsss, ActualFldNames(1), Whr)
            clsGlobals.LoadCombo(cmbJob_IDAsss, Sql, "DID", 1) 'V1.6.17  'V1.7.7  Return with ActualFldName "J.DID" for Assignments' Jobs combo...

            Sql = "Select Distinct JobTitle " & Frm & GetCmbWhr(cmbJobTitleAsss, ActualFldNames(2), Whr)
            clsGlobals.LoadCombo(cmbJobTitleAsss, Sql, "JobTitle", 1)

            Sql = "Select Distinct Status " & Frm & GetCmbWhr(cmbStatusAsss, ActualFldNames(3), Whr)
            clsGlobals.LoadCombo(cmbStatusAsss, Sql, "Status", 1)

            ' The alias FullName is the display column LoadCombo reads. The same concatenation
            ' appears in ActualFldNames(5).
            Sql = "Select Distinct (Lastname+', '+Firstname) as FullName " & Frm & GetCmbWhr(cmbRefAsss, ActualFldNames(5), Whr)
            clsGlobals.LoadCombo(cmbRefAsss, Sql, "FullName", 1) 'V1.2.12

            Sql = "Select Distinct (CustomerName+' '+Sitename) as SiteFullName " & Frm & GetCmbWhr(cmbSiteAsss, ActualFldNames(6), Whr)
            clsGlobals.LoadCombo(cmbSiteAsss, Sql, "SiteFullName", 1)

            Sql = "Select Distinct CustomerName " & Frm & GetCmbWhr(cmbCustomerAsss, ActualFldNames(7), Whr)
            clsGlobals.LoadCombo(cmbCustomerAsss, Sql, "CustomerName", 1)

            Sql = "Select Distinct SiteName " & Frm & GetCmbWhr(cmbSiteNameAsss, ActualFldNames(8), Whr)
            clsGlobals.LoadCombo(cmbSiteNameAsss, Sql, "SiteName", 1)


            'Look FormStart for what's needed for the functions Combo
            If ILoaded = 0 Then
                ' The order of these items is a contract: LoadTableAsss tests SelectedIndex 1 to 9
                ' by position. Inserting or reordering an item here changes which filter or bulk
                ' action each index runs.
                cmbFunctionsAsss.Items.Clear()
                cmbFunctionsAsss.Items.Add("Show All")
                'V5.7.13I
                cmbFunctionsAsss.Items.Add("Show Assignments without Hours Worked.")
                cmbFunctionsAsss.Items.Add("Show Assignments with inactive Employees.")
                cmbFunctionsAsss.Items.Add("Show Assignments Not Notified.")
                cmbFunctionsAsss.Items.Add("Show Assignments Not Confirmed.")
                cmbFunctionsAsss.Items.Add("Show Assignments Not Reminded.")
                cmbFunctionsAsss.Items.Add("Show Assignments Not Paid.")
                cmbFunctionsAsss.Items.Add("Show Assignments with Employee 'None'.")
                'V6.0.07M
                cmbFunctionsAsss.Items.Add("Change Displayed Assignments To Paid.")
                cmbFunctionsAsss.Items.Add("Change Displayed Assignments To Not Paid.")
                ' Setting index 0 ("Show All") here causes no reload, because ILoadedAsss is still
                ' 0.
                cmbFunctionsAsss.SelectedIndex = 0
            End If

            ' Re-enabled only after every combo is filled, so the handler sees a consistent set of
            ' selections.
            ILoadedAsss = 1 'SelectIndexChanged Code can now work

        Catch ex As Exception
            ' Also re-enabled on failure, so the filter combos stay usable after an exception.
            ILoadedAsss = 1 'SelectIndexChanged Code can now work
            MessageBox.Show("LoadSelectors Assignments Exception: " & ex.Message)
        End Try

    End Sub 'LoadSelectors

    ''' <summary>
    ''' Builds and runs the assignment query from the current selector values and binds the result
    ''' to DGAsss. When bNoAsss is True, "1=0" makes the query return the column layout with no
    ''' rows, and the employee lookup is skipped. Ends by rebuilding the selectors, and after a bulk
    ''' paid change it calls itself once more.
    ''' </summary>
    Private Sub LoadTableAsss(ByVal bNoAsss As Boolean)

        Dim Sql As String           'Updated v5.3.1
        Dim SqlSelect As String
        Dim SqlFlds As String
        Dim SqlFrom, SqlJoin, SqlWhere As String
        Dim OrderBy As String
        Dim bUpdated As Boolean             'V6.0.07L
        Dim rowItem As DataRow              'V6.0.07L
        Dim mtotAmtNotPaid As Double
        Dim dRow As DataRow

        Try

            ' Hidden on every load. Only the "Not Paid" function (index 6) shows it again, with a
            ' fresh total.
            lblAmtNotPaid.Visible = False
            'Two Selects, 1) the SqlFrom 2) returned info
            '============================================
            SqlSelect = "Select "
            ' JobStartDate and JobEndDate are fetched raw as well as formatted, so they can serve
            ' as the default sort key. They are removed from the table before binding. Employee
            ' reads 'None' when Employee_ID is 0. TotalPay is rate times hours plus flat fee, so a
            ' rate of 12.50 for 8 hours plus a fee of 20 gives 120.00.
            SqlFlds = "Assign_ID, A.DID as AID, A.Job_ID,J.DID as JID,J.JobTitle,S1.CustomerName,T1.SiteName," &
                        clsGlobals.Dbo.SqlFormatDate("J.JobStartDate", 1) & " as Job_StartDate," &
                        clsGlobals.Dbo.SqlFormatDate("J.JobStartDate", 3) & "  as Job_StartTime," &
                        clsGlobals.Dbo.SqlFormatDate("J.JobEndDate", 1) & " as Job_EndDate," &
                        clsGlobals.Dbo.SqlFormatDate("J.JobEndDate", 3) & " as Job_EndTime," &
                        clsGlobals.Dbo.Sqliif("A.Employee_ID=0", "'None'", "(E.Lastname  + ', ' + E.Firstname)") & " as Employee," &
                        "J.JobStartDate,J.JobEndDate,Status,A.Notified,A.Confirmed,A.ReminderSent as Reminded,A.Paid," &
                        clsGlobals.Dbo.SqlFormatDbl("HoursWorked", 2) & " as HoursWorked," &
                        clsGlobals.Dbo.SqlFormatDbl("EmpHrlyRate", 2) & " as EmpHrlyRate," &
                        clsGlobals.Dbo.SqlFormatDbl("A.FlatRateFee", 2) & " as FlatRateFee," &
                        clsGlobals.Dbo.SqlFormatDbl("((EmpHrlyRate * HoursWorked) + A.FlatRateFee)", 2) & " as TotalPay"

            ' The join uses the aliases T1 for sites and S1 for customers, not the S and C of the
            ' selector join. The site and customer filters below must therefore use T1 and S1.
            SqlFrom = " from "
            'MOD START V6.5.21
            SqlJoin = "((((WS_Assignments A left join WS_Jobs J on J.Job_ID=A.Job_ID) left join WS_Employees E on A.Employee_ID=E.Employee_ID) left join WS_Sites T1 on J.Site_ID=T1.Site_ID) left join WS_Customers S1 on T1.Customer_ID=S1.Customer_ID) "
            'MOD END V6.5.21

            'STANDARD - DID Join, J.DPTR, and Employee LFName
            SqlWhere = "Where (Assign_ID>0) "

            ' An always-false condition: the query still runs and returns the columns, but no
            ' rows.
            If bNoAsss Then
                SqlWhere = SqlWhere & " and (1=0) " 'V1.7.7
            End If

            ' Indexes 8 and 9 add no filter here. They act on the rows already returned, further
            ' down.
            If cmbFunctionsAsss.Text <> "Show All" Then
                If cmbFunctionsAsss.SelectedIndex = 1 Then
                    SqlWhere = SqlWhere & " and (HoursWorked=0.00) "
                ElseIf cmbFunctionsAsss.SelectedIndex = 2 Then  'V5.7.13I
                    SqlWhere = SqlWhere & " and " & clsGlobals.Dbo.SqlUpper & "(E.ActiveFlag)='N' "
                ElseIf cmbFunctionsAsss.SelectedIndex = 3 Then  'V5.7.13I
                    ' Indexes 3 to 6 exclude Employee_ID 0 (the 'None' rows), so only assignments
                    ' with a real employee are listed as not notified, confirmed, reminded or
                    ' paid.
                    SqlWhere = SqlWhere & " and A.Employee_ID<>0 and A.Notified<>'Y' "
                ElseIf cmbFunctionsAsss.SelectedIndex = 4 Then  'V5.7.13I
                    SqlWhere = SqlWhere & " and A.Employee_ID<>0 and A.Confirmed<>'Y' "
                ElseIf cmbFunctionsAsss.SelectedIndex = 5 Then  'V5.7.13I
                    SqlWhere = SqlWhere & " and A.Employee_ID<>0 and A.ReminderSent<>'Y' "
                ElseIf cmbFunctionsAsss.SelectedIndex = 6 Then  'V5.7.13I
                    SqlWhere = SqlWhere & " and A.Employee_ID<>0 and A.Paid<>'Y' "
                ElseIf cmbFunctionsAsss.SelectedIndex = 7 Then  'V5.7.13I
                    ' Index 7 is the reverse case: only the assignments that have no employee.
                    SqlWhere = SqlWhere & " and A.Employee_ID=0 "
                End If
            End If

            ' Val turns the combo text into a number, so the job-number filter is numeric and
            ' unquoted. "ALL" means no filter.
            If cmbJob_IDAsss.Text <> "ALL" Then 'V1.4.1
                SqlWhere = SqlWhere & " and J.DID=" & Val(cmbJob_IDAsss.Text) & " "
            End If

            ' Single quotes are doubled so that a value containing an apostrophe, such as O'Brien,
            ' becomes 'O''Brien' and still forms a valid SQL literal.
            If cmbJobTitleAsss.Text <> "ALL" Then SqlWhere = SqlWhere & " and JobTitle='" & cmbJobTitleAsss.Text.Replace("'", "''") & "' "
            If cmbStatusAsss.Text <> "ALL" Then SqlWhere = SqlWhere & " and Status='" & cmbStatusAsss.Text.Replace("'", "''") & "' "
            'V6.0.07K
            If cmbDateAsss.Text <> "ALL" Then
                ' The combo text must match Pref.Display_mmddyy exactly. If it does not,
                ' ParseExact throws and the Catch below reports the error. d2 is midnight of the
                ' following day.
                dy = Date.ParseExact(cmbDateAsss.Text, Pref.Display_mmddyy, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                d2 = dy.AddDays(1)
                ' ddlAsssOnOrAfter chooses the comparison. Index 0 means on or after day D, 2
                ' means before D, and 3 means up to and including midnight after D. Any other
                ' index uses between D and D+1, which selects jobs starting on day D, plus any
                ' starting exactly at the next midnight.
                If ddlAsssOnOrAfter.SelectedIndex = 0 Then
                    SqlWhere = SqlWhere & " and (J.JobStartDate >= " & clsGlobals.Dbo.SqlDate(dy) & ") "
                ElseIf ddlAsssOnOrAfter.SelectedIndex = 2 Then
                    SqlWhere = SqlWhere & " and (J.JobStartDate < " & clsGlobals.Dbo.SqlDate(dy) & ") "
                ElseIf ddlAsssOnOrAfter.SelectedIndex = 3 Then
                    SqlWhere = SqlWhere & " and (J.JobStartDate <= " & clsGlobals.Dbo.SqlDate(d2) & ") "
                Else
                    SqlWhere = SqlWhere & " and (J.JobStartDate between " & clsGlobals.Dbo.SqlDate(dy) & " and " & clsGlobals.Dbo.SqlDate(d2) & ") "
                End If
            End If

            'Does Employee need to be unique??? V1.3.46
            'Is Ref Unique to Employee?   V1.3.46
            If cmbRefAsss.Text <> "ALL" And Not bNoAsss Then
                'OK Employee *NOT* ALL...
                clsGlobals.XEmployees.FindItemWithText(cmbRefAsss.Text, clsGlobals.E)
                ' When the name lookup leaves clsGlobals.E.ID at 0, Employee_ID = -1 is used so
                ' that no rows match, rather than the employee filter being dropped.
                If clsGlobals.E.ID = 0 Then
                    SqlWhere = SqlWhere & " and A.Employee_ID= -1 "
                Else
                    SqlWhere = SqlWhere & " and A.Employee_ID=" & clsGlobals.E.ItemID & " "
                End If
            End If

            If cmbCustomerAsss.Text <> "ALL" Then SqlWhere = SqlWhere & " and (S1.CustomerName='" & cmbCustomerAsss.Text.Replace("'", "''") & "') " 'V5.4.3	'V5.5.0
            If cmbSiteNameAsss.Text <> "ALL" Then SqlWhere = SqlWhere & " and (T1.SiteName='" & cmbSiteNameAsss.Text.Replace("'", "''") & "') "
            If cmbSiteAsss.Text <> "ALL" Then SqlWhere = SqlWhere & " and ((S1.CustomerName+' '+T1.SiteName)='" & cmbSiteAsss.Text.Replace("'", "''") & "') "  'V2.0.19

            ' An empty sort key, which is also the state after a failed load, falls back to the
            ' job start date.
            If strSortKeyAsss.Length = 0 Then strSortKeyAsss = "JobStartDate"       'V1.2.19

            ' The grid column names AID and JID are mapped back to their qualified columns for the
            ' ORDER BY.
            If strSortKeyAsss = "AID" Then strSortKeyAsss = "A.DID"         'V1.2.19
            If strSortKeyAsss = "JID" Then strSortKeyAsss = "J.DID"         'V1.2.19

            'V5.3.1 - Only return rows for Companies this User has permission for...
            'I don't think I can do this off the Employee's primary Company.
            'Really should do it either off Assignment Company - Equal Employee.Cmp_ID
            'OR off the Assignment Relation...
            '===================================================================
            SqlWhere = SqlWhere & " and A.Cmp_ID=" & clsGlobals.Cmp_ID.ToString
            ' Ties in the chosen sort are broken by job, then by position within the job, so the
            ' row order is stable between reloads.
            OrderBy = " Order by " & strSortKeyAsss & strSortDirAsss & ",A.Job_ID Asc, A.Pos Asc"  'V1.7.53 - Added distinguishing 'Asc' after Employee Name sort
            Sql = SqlSelect & SqlFlds & SqlFrom & SqlJoin & SqlWhere

            ' The ORDER BY is added only when the sort key appears somewhere in the field list.
            ' For example, "A.DID" passes because the list contains "A.DID as AID". A key not
            ' found there leaves the rows unsorted, with no error.
            If SqlFlds.Contains(strSortKeyAsss) Then Sql = Sql & OrderBy
            TblAsss = clsGlobals.Dbo.GetTab(Sql, "AssTab")

            'V6.0.07M
            If cmbFunctionsAsss.SelectedIndex = 8 Then
                ' Only a Yes answer changes data. No and Cancel leave the rows untouched, but the
                ' function combo is still reset at the end.
                If MessageBox.Show("Change All Displayed (non Canceled) Assignments to Paid?", "Mark Assignments as Paid", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then

                    For Each rowItem In TblAsss.Rows        'V5.1.3	'V6.0.07L
                        ' Canceled assignments (compared case-insensitively) and rows already
                        ' marked Y are skipped. Each change updates the database row for this
                        ' company and also the in-memory row, so the grid matches without another
                        ' query.
                        If (rowItem.Item("Status").ToString.ToLower <> "canceled") And rowItem.Item("Paid") <> "Y" Then
                            Sql = "Update WS_Assignments Set Paid='Y' Where Assign_ID=" & rowItem.Item("Assign_ID").ToString & " and Cmp_ID=" & clsGlobals.Cmp_ID.ToString
                            clsGlobals.Dbo.GenNonQuerySql(Sql)
                            rowItem.Item("Paid") = "Y"
                        End If
                    Next rowItem

                    ' Makes the end of this method reset the function combo, flag jobs and
                    ' assignments as changed, and reload.
                    bUpdated = True     'This should signal all grids and jobs to be updated...
                End If
            ElseIf cmbFunctionsAsss.SelectedIndex = 9 Then
                If MessageBox.Show("Change All Displayed Assignments to Not Paid?", "Mark Assignments as Not Paid", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
                    For Each dRow In TblAsss.Rows        'V5.1.3	'V6.0.07L
                        ' Unlike the Paid action, this one includes canceled assignments. Every
                        ' row not already "N" is reset.
                        If dRow("Paid") <> "N" Then
                            Sql = "Update WS_Assignments Set Paid='N' Where Assign_ID=" & dRow("Assign_ID").ToString & " and Cmp_ID=" & clsGlobals.Cmp_ID.ToString
                            clsGlobals.Dbo.GenNonQuerySql(Sql)
                            dRow("Paid") = "N"
                        End If
                    Next
                    bUpdated = True     'This should signal all grids and jobs to be updated...
                End If
            ElseIf cmbFunctionsAsss.SelectedIndex = 6 Then  'Verify the sum of the amount unpaid
                'V3.6.00H
                For Each mrowdata As DataRow In TblAsss.Rows        'V5.1.3	'V6.5.12
                    ' The rows here are already limited to unpaid assignments with an employee.
                    ' Only non-canceled rows whose Paid value is exactly "N" are added. For
                    ' example, TotalPay values of 120.00 and 45.50 give a label of 165.50, shown
                    ' as currency with digit grouping and with negatives in parentheses.
                    If mrowdata("Status").ToString.ToLower <> "canceled" And mrowdata("Paid") = "N" Then
                        mtotAmtNotPaid = mtotAmtNotPaid + mrowdata("TotalPay")
                    End If
                Next mrowdata
                lblAmtNotPaid.Text = Trim(FormatCurrency(mtotAmtNotPaid, , TriState.UseDefault, TriState.True, TriState.True))
                lblAmtNotPaid.Visible = True
            End If

            'v2.0.39
            TblAsss.Columns.Remove("JobStartDate")
            ' The raw date columns were needed only for sorting. Removing them before binding
            ' keeps just the formatted date and time columns in the grid.
            TblAsss.Columns.Remove("JobEndDate")

            ' The pink scheme is set on the tab, the group boxes and the grid, so that the
            ' background behind the grid matches its rows.
            grpBtnAsss.BackColor = Color.FromArgb(255, 192, 255)    'V1.5.04
            grpSelAsss.BackColor = Color.FromArgb(255, 192, 255)
            DGAsss.DataSource = TblAsss
            AsssTab.BackColor = Color.FromArgb(255, 192, 255)       'V1.5.5 - AsssTab backcolor was rusty - No tab-break!

            'V5.2.27 - ALL Mods needed for appropriate UI display when max rows are showing...
            'Make sure ReadOnly fields and Every-other-row backgroundColor look ok...
            '========================================================================
            DGAsss.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 192, 255)
            DGAsss.BackgroundColor = Color.FromArgb(255, 192, 255)          'V1.5.5
            'Selected Rows should have Purple Background Color...
            DGAsss.RowsDefaultCellStyle.SelectionBackColor = Color.FromArgb(192, 0, 192)
            DGAsss.RowHeadersDefaultCellStyle.SelectionBackColor = Color.FromArgb(192, 0, 192)
            DGAsss.ForeColor = Color.Black          'V1.5.5

            ' The title shows the rows now displayed against the count from clsGlobals.XAsss.
            ' btnDeleteAsssAll compares the same two figures to decide which warning to show.
            lblAsssGridTitle.Text = "Job Assignments  ( " & TblAsss.Rows.Count.ToString & " / " & (clsGlobals.XAsss.oItems.Count - 1).ToString & " )"
            AsssTab.Text = "Job Assignments (" & (clsGlobals.XAsss.oItems.Count - 1).ToString & ")"

            ' AllCells measures every row, not only the visible ones, so columns do not stay too
            ' narrow for rows further down.
            DGAsss.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells   'V2.1.13 - DON'T FORGET! =AllCells not DisplayedCells...!!!
            DGAsss.AutoResizeColumns()                          'V1.7.3

            'V3.0.21 - Start with 1st row selected.  Ensures row is White and lines are right
            If DGAsss.RowCount > 0 Then DGAsss.Rows(0).Selected = True

            ' The internal key columns are shown only when the admin flag is set. The display IDs
            ' follow their own preference flags.
            DGAsss.Columns("Assign_ID").Visible = clsGlobals.bAdminShowActualIDs   'V6.0.04	'V6.4.13

            'V6.2.52
            DGAsss.Columns("Job_ID").Visible = clsGlobals.bAdminShowActualIDs   'V6.0.04
            DGAsss.Columns("JID").Visible = clsGlobals.DBPrefs.bShowAssJobIDs       'V6.0.43
            DGAsss.Columns("AID").Visible = clsGlobals.DBPrefs.bShowIDs       'V6.0.43

            ' The selectors are rebuilt after every load. They run with ILoadedAsss at 0, so
            ' rebuilding them cannot cause this method to run again.
            LoadSelectorsAsss()                                 'V1.2.12

        Catch ex As Exception

            ' Clearing the sort key means the next load falls back to JobStartDate, so a sort key
            ' that made the query fail does not fail again on every reload.
            strSortKeyAsss = ""
            MessageBox.Show("AllList LoadTableAssignments Problem: " & ex.Message)
        End Try

        'V2.1.55 - Setting/Resetting of RowHeaders always ok...	'V2.2.4.2
        DGAsss.RowHeadersVisible = True  'V1.4.26

        'v6.12 Start
        If bUpdated Or cmbFunctionsAsss.SelectedIndex = 8 Or cmbFunctionsAsss.SelectedIndex = 9 Then
            ' The function combo is reset to "Show All" with events suppressed, so it does not
            ' start its own reload. The recursive call that follows then runs with bUpdated False
            ' and index 0, so it does not recurse again. This block also runs after a No answer to
            ' either bulk prompt.
            ILoadedAsss = 0
            cmbFunctionsAsss.SelectedIndex = 0
            ILoadedAsss = 1
            blnJobsChanged = True
            blnAsssChanged = True           'V6.0.07M
            clsGlobals.frmAll2.InitItems()      'V6.1.1
            LoadTableAsss(False)    'v3.3.52
        End If
        'v6.12 END

    End Sub 'LoadTable Assignments

    ''' <summary>
    ''' An attached DataError handler stops DataGridView from showing its default error dialog for
    ''' cell formatting or parsing errors.
    ''' </summary>
    Private Sub DGAsss_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGAsss.DataError
    End Sub

    Private Sub DGAsss_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGAsss.RowEnter
    End Sub


    Private Sub DGJobs_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGJobs.CellContentClick

    End Sub

    Private Sub DGAsss_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub


    Public Sub initAsss()

        ' Both reloads happen only when something has flagged the assignments as changed. The flag
        ' is then cleared, so the next visit to the tab reuses the current grid.
        If blnAsssChanged Then
            LoadSelectorsAsss()
            LoadTableAsss(False)
        End If
        blnAsssChanged = False

    End Sub 'initAssignments

    Private Sub DGAsss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GetIDNo(DGAsss, IDNoAsss)	'V5.2.13
    End Sub    'V1.4.0

    ''' <summary>
    ''' Keeps IDNoAsss pointing at the assignment in the current row, which the display and delete
    ''' handlers rely on.
    ''' </summary>
    Private Sub DGAsss_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGAsss.CurrentCellChanged
        GetIDNo(DGAsss, IDNoAsss)	'V5.2.13
    End Sub    'V1.4.0

    ''' <summary>
    ''' Shared by the Display button and a double click on the grid. An IDNoAsss of 0 means no row
    ''' is current, and no assignment is opened. InitTables runs in either case.
    ''' </summary>
    Private Sub btnDisplayAsss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayAsss.Click, DGAsss.DoubleClick	'V5.4.3
        Try
            Dim ofrmAss As New clsAss             'v5.2.2 - As New (from below)	'v5.3.8
            GetIDNo(DGAsss, IDNoAsss)	'V5.2.13
            If IDNoAsss <> 0 Then              'V1.2.8	'v5.2.2
                ofrmAss.ItemID = IDNoAsss
                ofrmAss.Show(ofrmAss.ItemID)
            Else
                'Do Nothing - DG Not init
            End If
            InitTables()
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception: " & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnDeleteAsss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAsss.Click
        Dim Ass As New clsAss
        Dim al As ArrayList
        ' With rows selected, their Assign_ID values (cell 0, the first column selected) are
        ' copied into a list before any deletion. The loop then does not depend on the grid's
        ' selection while DeleteAss runs its refresh.
        If DGAsss.SelectedRows.Count > 0 Then
            al = New ArrayList
            al.Clear()
            For Each rowItem As DataGridViewRow In DGAsss.SelectedRows
                al.Add(Convert.ToInt32(rowItem.Cells(0).Value.ToString))
            Next
            For Each IDNoAsss In al
                DeleteAss(IDNoAsss)
                'v2.1.8
                If clsGlobals.blnEECancel Then
                    Exit Sub
                End If
            Next
        Else
            ' With no full-row selection, the row of the current cell is the one deleted.
            GetIDNo(DGAsss, IDNoAsss)	'V5.2.13
            DeleteAss(IDNoAsss)
        End If
    End Sub

    ''' <summary>
    ''' clsGlobals.GetAss fills A for the ID. When it fails, the user is told that nothing is
    ''' selected. The removal and the table refresh happen only after confirmation.
    ''' </summary>
    Private Sub DeleteAss(ByVal IDNoAsss As Int32)
        If clsGlobals.GetAss(IDNoAsss, A) Then
            If clsGlobals.AskYesNoCancel("Delete the Assignment: " & A.Text & "?", "Delete the Assignment?", True) Then
                DeleteAssA(A)  'v2.0.4.2
                InitItemsTables()  'v2.0.32
            End If
        Else
            MessageBox.Show("No Assignment is currently selected.", "No Assignment selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub DeleteAssA(ByVal Ain As clsAss)

        ' Removed from the global assignment list first, then from its parent job's Assignments
        ' collection when that job is still loaded.
        clsGlobals.XAsss.Remove(Ain.ID)

        'V1.4.5
        If XJobs.oItems.Contains(Ain.Job_ID) Then
            clsGlobals.G = XJobs.oItems.Item(Ain.Job_ID)
            clsGlobals.G.Assignments.Remove(Ain.ID)
        End If

        'v5.0.9 New feature - Optional emailing of details of assignments that had to be deleted...
        'v5.0.13 - Changing from Deleted Assignment Email to Assignment Email (of type Deleted)
        If clsGlobals.DBPrefs.bSendDeletedAssignmentEmails And Ain.Employee_ID > 0 And XJobs.oItems.Contains(Ain.Job_ID) Then
            Dim alEmps As New ArrayList
            If clsGlobals.XEmployees.FindItemWithID(Ain.Employee_ID, clsGlobals.E) Then
                alEmps.Clear()
                alEmps.Add(E)
                frmMain.EmailEmpJob(alEmps, G, 3) 'V6.0.47
            End If
        End If

    End Sub

    Private Sub btnAddAsss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ofrmAss As New clsAss             'v5.2.2	'v5.3.8
        ' An ItemID of 0 opens the assignment form for a new assignment. InitTables then runs just
        ' as it does after displaying one.
        ofrmAss.ItemID = 0
        ofrmAss.Show(ofrmAss.ItemID)

        InitTables()
    End Sub


    Private Sub cmb_Asss_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSiteNameAsss.SelectedIndexChanged, cmbDateAsss.SelectedIndexChanged, cmbSiteAsss.SelectedIndexChanged, cmbFunctionsAsss.SelectedIndexChanged, cmbStatusAsss.SelectedIndexChanged, cmbCustomerAsss.SelectedIndexChanged, cmbRefAsss.SelectedIndexChanged, cmbJob_IDAsss.SelectedIndexChanged, cmbJobTitleAsss.SelectedIndexChanged
        Dim mcmb As ComboBox        'V1.5.4
        ' Selections made while the combos are being filled are ignored. A real selection is
        ' copied to the matching Jobs-tab combo, but only when that combo already holds the same
        ' text, and then both tables reload.
        If ILoadedAsss = 1 Then
            mcmb = CType(sender, ComboBox)
            If mcmb Is cmbJob_IDAsss Then               'V6.5.4
                If cmbJob_IDJobs.Items.Contains(cmbJob_IDAsss.Text) Then  'v1.8.3
                    cmbJob_IDJobs.Text = cmbJob_IDAsss.Text
                End If
            ElseIf mcmb Is cmbCustomerAsss Then
                If cmbCustomerJobs.Items.Contains(cmbCustomerAsss.Text) Then   'v3.6.12
                    cmbCustomerJobs.Text = cmbCustomerAsss.Text
                End If
            ElseIf mcmb Is cmbSiteNameAsss Then
                If cmbSiteNameJobs.Items.Contains(cmbSiteNameAsss.Text) Then   'v3.6.12
                    cmbSiteNameJobs.Text = cmbSiteNameAsss.Text
                End If
            ElseIf mcmb Is cmbSiteAsss Then
                If cmbSiteJobs.Items.Contains(cmbSiteAsss.Text) Then   'v3.6.12
                    cmbSiteJobs.Text = cmbSiteAsss.Text
                End If
            ElseIf mcmb Is cmbDateAsss Then
                'MOD START V6.0.07K
                clsGlobals.curJobStartDateSel = cmbDateAsss.Text
                If cmbDateJobs.Items.Contains(cmbDateAsss.Text) Then
                    cmbDateJobs.Text = cmbDateAsss.Text
                End If
                'MOD END V6.0.07K
            ElseIf mcmb Is cmbStatusAsss Then
                If cmbStatusJobs.Items.Contains(cmbStatusAsss.Text) Then   'v3.6.12
                    cmbStatusJobs.Text = cmbStatusAsss.Text
                End If
            End If
            LoadTableAsss(False)
            LoadTableJobs()     'V6.5.4
        End If
    End Sub    'cmb_Asss_SelectedIndexChanged


    ''' <summary>
    ''' Stacks the selector box, the grid and the button box down the available IWidth by IHeight
    ''' area. The grid takes the height the other two leave. For example, an IWidth of 1000 with a
    ''' 400-wide button box gives a Left of 300.
    ''' </summary>
    Private Sub ScreenSetupAsss()
        grpSelAsss.Left = 0                 'Left of Selector Groupbox
        grpSelAsss.Top = 0                  'Top of Selector GroupBox
        grpSelAsss.Width = IWidth           'fill entire width
        DGAsss.Left = 0                     'Left of Table
        DGAsss.Top = grpSelAsss.Top + grpSelAsss.Height 'Under grpSel groupbox
        DGAsss.Width = IWidth               'Entire width
        DGAsss.Height = IHeight - (DGAsss.Top + grpBtnAsss.Height + 0) 'Initial Height of Grid
        grpBtnAsss.Left = (IWidth - grpBtnAsss.Width) \ 2   'Center Button groupbox
        grpBtnAsss.Top = DGAsss.Top + DGAsss.Height + 0     'Under Table
    End Sub        'ScreenSetupAsss

    Private Sub AsssTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsssTab.Click

        initAsss()      'V6.2.58

    End Sub


    Private Sub btnDeleteAsssAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAsssAll.Click
        Dim Ass As New clsAss, drAsss As DataRow            'V5.4.3	
        Dim MsgTitle As String
        Dim bSendEmails As Boolean
        Dim idx As Integer = -1
        Dim ict As Integer          'V6.12


        ' The warning names undisplayed assignments when the grid's row count differs from the
        ' total held in XAsss, the same total shown in the grid title.
        If DGAsss.RowCount <> XAsss.oItems.Count - 1 Then
            MsgTitle = "Delete all Assignments (Including Undisplayed Assignments)?" 'V6.12
        Else
            MsgTitle = "Delete all Assignments?" 'V6.12
        End If
        If MessageBox.Show(MsgTitle, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' The email prompt appears only when the deleted-assignment email preference is on.
            ' Otherwise bSendEmails stays False.
            If DBPrefs.bSendDeletedAssignmentEmails Then
                bSendEmails = MessageBox.Show("Send Deleted Assignment Emails to each Employee?", "Send Emails Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            End If
            ' With emails chosen, each displayed row of TblAsss is deleted one at a time through
            ' DeleteAssA, which sends the email. Column 0 is Assign_ID. Without emails,
            ' XAsss.DeleteAllItems is called instead.
            If bSendEmails Then
                'V6.12 - Dec2013 - Should only delete all DISPLAYED assignments
                'Must use same table as displaying in DGrid.  This is currently TblAsss
                'MOD START V6.12
                For Each drAsss In TblAsss.Rows
                    idx = idx + 1
                    IDNoAsss = drAsss(0)
                    If clsGlobals.GetAss(IDNoAsss, Ass) Then
                        DeleteAssA(Ass)
                        ict = ict + 1
                    End If
                Next
            Else
                XAsss.DeleteAllItems()
                'MOD END V6.12
            End If
            ' The tables are refreshed before the final message, whichever path did the deleting.
            InitItemsTables()
            MessageBox.Show("All Assignments Deleted.", "Assignments Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class 'formAllList
