' Keeps the list form's filter selectors and data tables in step with the database, and exports a
' table's rows to Excel, text or a calendar. Load, activation, focus and resize run Setup and
' InitTables to rebuild the selector combos and tables, and InitItems first reloads each item
' collection whose changed flag is set. GetData copies the chosen table's column names into
' ColNames, shows or auto-closes an ExcelExport2 form, and then uses NEESel and IEESel to fill
' CVals with the selected columns. GetCmbWhr builds each selector's query by ANDing in a
' constraint from every other combo that has a selection, so each combo lists only values
' consistent with the others.
Imports System.Windows.Forms
Imports System.Drawing.Color
Imports GenSubs
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports System.Data
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each return to the form rebuilds the tables and re-places the selectors, so preference
    ''' changes made elsewhere show at once.
    ''' </summary>
    Private Sub frmAllList_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Me.InitTables()
        Me.ShiftGameSelectors()
        Me.ShiftAssignmentSelectors()
    End Sub

    ''' <summary>
    ''' The job ID combo's position relative to the customer combo records whether the shift has
    ''' been applied. Equal Left values with IDs shown means make room; ID Left less than customer
    ''' Left with IDs hidden means shift back. Repeat calls are harmless: with a shift of 80 and
    ''' both combos at 10, the first call moves customer to 90, and a second call meets neither
    ''' condition. Afterwards the ID combo and its label are shown or hidden to match the
    ''' preference.
    ''' </summary>
    Public Sub ShiftGameSelectors()
        Dim IShift As Integer = 0
        If DBPrefs.bShowIDs = True And frmAll2.cmbJob_IDJobs.Left = frmAll2.cmbCustomerJobs.Left Then
            IShift = frmMain.IJobSelectorShift
        ElseIf DBPrefs.bShowIDs = False And frmAll2.cmbJob_IDJobs.Left < frmAll2.cmbCustomerJobs.Left Then
            IShift = -frmMain.IJobSelectorShift
        End If

        If IShift <> 0 Then
            frmAll2.cmbCustomerJobs.Left += IShift
            frmAll2.cmbSiteNameJobs.Left += IShift
            frmAll2.cmbSiteJobs.Left += IShift
            frmAll2.ddlJobsOnOrAfter.Left += IShift
            frmAll2.cmbStatusJobs.Left += IShift
            frmAll2.cmbFunctionsJobs.Left += IShift
            frmAll2.cmbDateJobs.Left += IShift
            frmAll2.Label11.Left += IShift
            frmAll2.Label18.Left += IShift
            frmAll2.Label15.Left += IShift
            frmAll2.Label17.Left += IShift
            frmAll2.Label10.Left += IShift
            frmAll2.Label14.Left += IShift
        End If
        cmbJob_IDJobs.Visible = DBPrefs.bShowIDs
        Label27.Visible = DBPrefs.bShowIDs
    End Sub

    ''' <summary>
    ''' Uses the same position test as ShiftGameSelectors, with the assignment ID preference and
    ''' IAssSelectorShift, to move the assignment filter row.
    ''' </summary>
    Public Sub ShiftAssignmentSelectors()
        Dim IShift As Integer = 0
        If DBPrefs.bShowAssJobIDs = True And frmAll2.cmbJob_IDAsss.Left = frmAll2.cmbJobTitleAsss.Left Then
            IShift = frmMain.IAssSelectorShift
        ElseIf DBPrefs.bShowAssJobIDs = False And frmAll2.cmbJob_IDAsss.Left < frmAll2.cmbJobTitleAsss.Left Then
            IShift = -frmMain.IAssSelectorShift
        End If
        If IShift <> 0 Then
            frmAll2.cmbJobTitleAsss.Left += IShift
            frmAll2.cmbCustomerAsss.Left += IShift
            frmAll2.cmbSiteNameAsss.Left += IShift
            frmAll2.cmbSiteAsss.Left += IShift
            frmAll2.ddlAsssOnOrAfter.Left += IShift
            frmAll2.cmbDateAsss.Left += IShift
            frmAll2.cmbRefAsss.Left += IShift
            frmAll2.cmbStatusAsss.Left += IShift
            frmAll2.cmbFunctionsAsss.Left += IShift
            frmAll2.Label33.Left += IShift
            frmAll2.Label25.Left += IShift
            frmAll2.Label19.Left += IShift
            frmAll2.Label22.Left += IShift
            frmAll2.Label21.Left += IShift
            frmAll2.Label26.Left += IShift
            frmAll2.Label24.Left += IShift
            frmAll2.Label23.Left += IShift
        End If
        cmbJob_IDAsss.Visible = DBPrefs.bShowAssJobIDs
        Label20.Visible = DBPrefs.bShowAssJobIDs

    End Sub

    Private Sub AllList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize can fire before Load has finished, so Setup runs only after Load has set ILoaded
        ' to 1.
        If ILoaded = 1 Then Setup()
    End Sub

    Private Sub AllList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Setup()
        Me.InitTables()
        ' ILoaded is set last, so Resize calls Setup again only once the first Setup and
        ' InitTables have both completed.
        HP.HelpNamespace = HelpFile
        ILoaded = 1
    End Sub

    Public Sub Setup()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' This runs before the selector setups, so the date comparison lists have items and a
        ' valid index when the date constraints read them. It also resets both lists to "On or
        ' After" on every Setup, including each resize.
        SetupOnOrAfter()
        ScreenSetupRefs()
        ScreenSetupTeams()
        ScreenSetupTmems()
        ScreenSetupCustomer()
        ScreenSetupSites()
        ScreenSetupJobs()
        ScreenSetupAsss()

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Public Sub SetupOnOrAfter()
        ddlJobsOnOrAfter.Items.Clear()
        ddlAsssOnOrAfter.Items.Clear()
        ' Item order matters: AddCmbSetupConstraint maps index 0 to >=, 2 to <, 3 to <= the next
        ' day, and any other index (1, "On") to between the day and the next day.
        ddlJobsOnOrAfter.Items.Add("On or After")
        ddlJobsOnOrAfter.Items.Add("On")
        ddlJobsOnOrAfter.Items.Add("Before")
        ddlJobsOnOrAfter.Items.Add("On or Before")
        ddlAsssOnOrAfter.Items.Add("On or After")
        ddlAsssOnOrAfter.Items.Add("On")
        ddlAsssOnOrAfter.Items.Add("Before")
        ddlAsssOnOrAfter.Items.Add("On or Before")
        ddlJobsOnOrAfter.SelectedIndex = 0
        ddlAsssOnOrAfter.SelectedIndex = 0
    End Sub

    Public Sub InitAllItemsTables()
        ' Marks every collection as changed, so InitItems reloads all of them from the database
        ' before the tables are rebuilt.
        blnEmpsChanged = True
        blnTeamsChanged = True
        blnTmemsChanged = True
        blnCustomersChanged = True
        blnSitesChanged = True
        blnJobsChanged = True
        blnAsssChanged = True
        InitItemsTables()
    End Sub

    Public Sub InitAllTables()
        ' Sets the same flags but rebuilds only the tables, so the flags stay set for a later
        ' InitItems.
        blnEmpsChanged = True
        blnTeamsChanged = True
        blnTmemsChanged = True
        blnCustomersChanged = True
        blnSitesChanged = True
        blnJobsChanged = True
        blnAsssChanged = True
        InitTables()
    End Sub

    Public Sub InitItemsTables()
        InitItems()
        InitTables()
    End Sub

    Public Sub InitTables()
        initRefs()
        initTeams()
        initTmems()
        initCustomers()
        initSites()
        initJobs()
        initAsss()
        ' The titles flag is cleared only after every table has been rebuilt.
        blnTitlesChanged = False
    End Sub

    Public Sub InitItems()
        ' Each collection is reloaded only when its flag is set, and the flags are not cleared
        ' here.
        If blnEmpsChanged Then XEmployees.GetItemsFromDB()
        If blnTeamsChanged Then XTeams.GetItemsFromDB()
        If blnTmemsChanged Then XTmems.GetItemsFromDB()
        If blnCustomersChanged Then XCustomers.GetItemsFromDB()
        If blnSitesChanged Then XSites.GetItemsFromDB()
        If blnJobsChanged Then XJobs.GetItemsFromDB()
        If blnAsssChanged Then XAsss.GetItemsFromDB()
        If blnJobsChanged Then XJobs.GetItemsFromDB()
    End Sub

    Private Sub AllList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The close is cancelled unless gClosing is set, so the hidden form instance is kept and
        ' reused.
        Me.Hide()
        If gClosing = False Then e.Cancel = True
    End Sub
 
    Public Sub GetIDNo(ByRef DG As DataGridView, ByRef IDNo As Integer)
        ' Selects the current row and reads its first cell as the ID. With no current row the
        ' result is 0. An empty or non-numeric cell makes Convert.ToInt32 throw, and the catch
        ' also gives 0: "42" gives 42, while DBNull gives "" and then 0.
        Try
            If Not DG.CurrentRow Is Nothing Then
                DG.Rows(DG.CurrentRow.Index).Selected = True
                IDNo = Convert.ToInt32(DG.CurrentRow.Cells(0).Value.ToString)
            Else
                IDNo = 0
            End If
        Catch ex As Exception
            IDNo = 0
        End Try
    End Sub

    Private Sub AllList_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Entering the form rebuilds the tables, as activation does.
        Me.InitTables()
    End Sub

    Private Sub AllList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Me.InitTables()
    End Sub

    Public Sub WrtAssignmentsXlsTxtCal(ByVal FileName As String, ByVal Dest As String, ByVal bInform As Boolean, ByRef ICnt As Integer)

        ' For Excel, OutputExcel fills the OExcelList and OBookList objects that are saved and
        ' released below.
        If Dest = "Excel" Then
            Dim bSaved As Boolean = False
            OutputExcel(Subject.Assignments)
            If Not blnEECancel Then
                ' If the file exists and auto-replace is off, Excel is hidden and the user is
                ' asked. The file is deleted only on Yes, so on No it still exists and the save
                ' below is skipped.
                If File.Exists(FileName) And Not Pref.bExportAutoReplaceFiles Then
                    OExcelList.Visible = False
                    If AskYesNoCancel("Replace " + FileName + "?", "Replace Existing File", Pref.bExportInform) Then
                        File.Delete(FileName)

                    End If
                End If
                ' The save is attempted only when the target is now absent or auto-replace is on.
                If Not blnEECancel And (Not File.Exists(FileName) Or Pref.bExportAutoReplaceFiles) Then
                    Try
                        ' A failed SaveAs is reported. ICnt counts only files actually saved.
                        OBookList.Saveas(FileName)
                        ICnt += 1
                        bSaved = True
                    Catch ex As Exception
                        MessageBox.Show("Unable to save " & FileName & ": " & ex.Message)
                    End Try
                End If
            End If
            ' Cleanup runs whether or not the save succeeded. The export book is closed unsaved,
            ' any other open workbooks are saved and closed, and Excel quits with alerts off.
            If Not OBookList Is Nothing Then
                OBookList.Close(False)
            End If
            If Not OExcelList Is Nothing Then
                For Each wkbk In OExcelList.Workbooks
                    wkbk.Save()
                    wkbk.Close()
                Next

                OExcelList.displayalerts = False
                OExcelList.Quit()
                OExcelList = Nothing
                OBookList = Nothing
                ' Dropping the references and forcing a collection releases the COM objects, so
                ' the Excel process can end.
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End If
            Application.DoEvents()
            OExcelList = Nothing
            OBookList = Nothing
            If Not blnEECancel And bInform And bSaved Then
                ' Choosing Cancel on the confirmation sets blnEECancel and returns at once.
                If MessageBox.Show(Me.NRowsList.ToString & " Assignments were written to :" & ControlChars.CrLf & FileName, Me.NRowsList.ToString & " Assignments were written.", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then blnEECancel = True : Exit Sub
            End If
        ElseIf Dest = "Text" Then
            OutputText(FileName, Subject.Assignments, bInform)
            ' The text file is counted only when the export was not cancelled.
            If Not blnEECancel Then ICnt += 1
        ElseIf Dest = "Calendar" Then
            ' The counter is passed by reference, so CalFunction updates the caller's count
            ' directly.
            CalFunction(1, ICnt, bInform)
        End If
    End Sub

    Public Sub GetData(ByVal elist As Subject, ByVal Dest As String)

        Dim lCol, iCol, RowCnt, iOutCol As Integer
        Dim thisrow As DataRow
        Dim sdate As Date
        Dim thislist As String = elist.ToString
        Dim thiscol As String
        Dim Tbl As DataTable = Nothing

        ' Case Else maps Assignments, and any other unlisted value, to the assignments table.
        Select Case elist
            Case Subject.Employees
                Tbl = Me.TblRefs
            Case Subject.Teams
                Tbl = Me.TblTeams
            Case Subject.TeamMemberships
                Tbl = Me.TblTmems
            Case Subject.Customers
                Tbl = Me.TblCustomer
            Case Subject.Sites
                Tbl = Me.TblSites
            Case Subject.Jobs
                Tbl = Me.TblJobs
            Case Else
                Tbl = Me.TblAsss
        End Select
        Me.NColsList = Tbl.Columns.Count
        ' ReDim n gives indexes 0 to n, one more than the column count. NColsList is then reused
        ' as the fill counter.
        ReDim Preserve ColNames(NColsList)
        ReDim Preserve ColNamesSel(NColsList)
        NColsList = 0
        For lCol = 0 To Tbl.Columns.Count - 1
            thiscol = Tbl.Columns.Item(lCol).ColumnName
            ColNames(NColsList) = thiscol
            NColsList += 1
        Next
        ' Assignments get a computed SiteAddress column after the table's own columns: with 10
        ' table columns, ColNames(10) = "SiteAddress" and NColsList becomes 11.
        If elist = Subject.Assignments Then
            NColsList += 1
            ReDim Preserve ColNames(NColsList)
            ReDim Preserve ColNamesSel(NColsList)
            ColNames(NColsList - 1) = "SiteAddress"
        End If

        NRowsList = Tbl.Rows.Count
        ' The column dialog is shown for non-assignment lists, or when blnEEAsk is set. Otherwise
        ' OkClose accepts the form's state without showing it, and an empty selection falls back
        ' to SetFullJobSchedSelectFields.
        If elist <> Subject.Assignments Or blnEEAsk Then
            Dim ExportForm As New ExcelExport2
            ExportForm.Text = thislist + " " + Dest + " Export"
            ExportForm.Setup(NColsList, ColNames, Dest)
            ExportForm.ShowDialog()
            If blnEECancel Then Exit Sub
        Else
            Dim ExportForm As New ExcelExport2
            ExportForm.Text = thislist + " " + Dest + " Export"
            ExportForm.Setup(NColsList, ColNames, Dest)
            ExportForm.OkClose()
            If NEESel = 0 Then SetFullJobSchedSelectFields(Me.NColsList)
        End If

        ' IEESel is a 1-based list of 1-based column numbers, while ColNames is 0-based: IEESel(1)
        ' = 3 puts ColNames(2) into ColNamesSel(0).
        ReDim CVals(NRowsList, NEESel)
        For iCol = 1 To NEESel
            ColNamesSel(iCol - 1) = ColNames(IEESel(iCol) - 1)
        Next
        RowCnt = -1

        For Each thisrow In Tbl.Rows
            RowCnt += 1
            iOutCol = -1
            For iCol = 1 To NEESel
                lCol = IEESel(iCol)
                ' Columns whose IEESelF flag is zero are skipped without advancing iOutCol, so the
                ' output columns stay packed from 0.
                If IEESelF(lCol) <> 0 Then
                    iOutCol += 1
                    If ColNames(lCol - 1) = "StartDate" Then
                        ' A StartDate that is not a date leaves its CVals cell as Nothing.
                        If IsDate(thisrow("StartDate")) Then
                            sdate = thisrow("StartDate")
                            CVals(RowCnt, iOutCol) = sdate.ToShortDateString
                        End If
                    ElseIf ColNames(lCol - 1) = "Company_Code" Then
                        ' Company_Code is written as the current company code rather than the
                        ' row's value.
                        CVals(RowCnt, iOutCol) = Company_Code
                    ElseIf ColNames(lCol - 1) = "Image_Content" Then
                        ' Image content is written as the literal text "Null" instead of the
                        ' stored data.
                        CVals(RowCnt, iOutCol) = "Null"
                    ElseIf ColNames(lCol - 1) = "SiteAddress" Then
                        'load Assignment object
                        IDNoAsss = thisrow(0)
                        ' SiteAddress is not a table column. The assignment is looked up by the ID
                        ' in the row's first column, and the address has its spaces replaced by
                        ' underscores.
                        XAsss.FindItemWithID(IDNoAsss, clsGlobals.A)
                        CVals(RowCnt, iOutCol) = clsGlobals.A.CustomerSiteAddress.Replace(" ", "_")
                    Else
                        CVals(RowCnt, iOutCol) = thisrow(ColNames(lCol - 1)).ToString
                    End If
                End If
            Next
        Next
    End Sub

    '16/12/2015 Estimate column widths, set Column to length of header + 2
    Public Sub SetTextOutputColumnWids(ByVal ColSel() As String, ByVal CVals(,) As String)
        ' Upper bounds are one past the filled range of the CVals that GetData allocates, so the
        ' loops stop at bound minus one.
        Dim ICols As Integer = CVals.GetUpperBound(1)
        Dim IRows As Integer = CVals.GetUpperBound(0)
        ReDim IColWid(ICols)
        Dim iCol, iRow As Integer
        For iCol = 0 To ICols - 1
            IColWid(iCol) = ColSel(iCol).Length
        Next
        For iRow = 0 To IRows - 1
            For iCol = 0 To ICols - 1
                ' Len of an unset cell is 0, so empty cells never widen a column. A width is the
                ' longer of the header and the longest value, plus 2: header "City" (4) and value
                ' "Springfield" (11) give 13.
                If Len(CVals(iRow, iCol)) > IColWid(iCol) Then IColWid(iCol) = Len(CVals(iRow, iCol))
            Next
        Next
        For iCol = 0 To ICols - 1
            IColWid(iCol) += 2
        Next
    End Sub

#Region "Setup Selectors"

    ''' <summary>
    ''' lWhr is passed by value, so the caller's base filter stays unchanged for the next combo.
    ''' Cutting the last four characters removes the final "and" of the " and " joiner. With no base
    ''' and no constraints the result is empty, and no Where is added.
    ''' </summary>
    Private Function GetCmbWhr(ByRef cmb As ComboBox, ByVal field As String, ByVal lWhr As String) As String
        Dim Cur As String = ""
        If cmb.SelectedIndex > 0 Then Cur = cmb.SelectedItem.ToString
        For i As Integer = 1 To NumCombos
            AddCmbSetupConstraint(cmb, ddlSelectDropDowns(i), ActualFldNames(i), lWhr)
        Next
        If Len(lWhr) > 0 Then lWhr = "Where " & lWhr.Substring(0, lWhr.Length - 4)
        Return lWhr
    End Function

    Private Function GetConstraintValue(ByVal fldName As String, ByVal Cur As String) As String
        Dim CValue As String
        ' A job start date is parsed from the display format and written as an SQL date literal.
        ' ID and DID fields go in unquoted, and all other values are escaped and quoted: Smith,
        ' Ann becomes 'Smith, Ann'.
        If fldName = Dbo.SqlFormatDate("JobStartDate", 1) Then
            Dim jsd As DateTime = DateTime.ParseExact(Cur, Pref.Display_mmddyy, System.Globalization.DateTimeFormatInfo.InvariantInfo)
            CValue = Dbo.SqlDate(jsd)
        ElseIf fldName.EndsWith("_ID") Or fldName = "DID" Or fldName.EndsWith(".DID") Then
            CValue = GSubs.FixSQLConst(Cur)
        Else
            CValue = "'" & GSubs.FixSQLConst(Cur) & "'"
        End If
        Return CValue
    End Function

    Private Sub AddCmbSetupConstraint(ByRef CmbBeingSetup As System.Windows.Forms.ComboBox, ByRef OtherCmb As System.Windows.Forms.ComboBox, ByVal OtherCmbFieldName As String, ByRef lWhr As String)
        ' A combo never filters its own list, and its first entry means no constraint.
        If OtherCmb Is CmbBeingSetup Then Exit Sub
        If OtherCmb.Items.Count > 0 Then
            If OtherCmb.SelectedIndex > 0 Then
                ' A pipe-separated field list becomes an OR group: "A_ID|B_ID" with value 5 gives
                ' "(A_ID=5 or B_ID=5) and ".
                If OtherCmbFieldName.Contains("|") Then
                    Dim Fields() As String = OtherCmbFieldName.Split("|"c)
                    lWhr &= "("
                    For i = 0 To Fields.Length - 1
                        lWhr &= Fields(i) & "=" & GetConstraintValue(Fields(i), OtherCmb.SelectedItem.ToString)
                        If i < Fields.Length - 1 Then lWhr &= " or "
                    Next
                    lWhr &= ") and "
                Else
                    If OtherCmbFieldName.Contains("JobStartDate") Then
                        ' Date constraints use the job list's comparison choice, with d2 as the
                        ' following day. Selecting 03/05 with "On" gives between 03/05 and 03/06,
                        ' and "On or Before" gives <= 03/06.
                        dy = DateTime.ParseExact(OtherCmb.Text, Pref.Display_mmddyy, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                        d2 = dy.AddDays(1)
                        If ddlJobsOnOrAfter.SelectedIndex = 0 Then
                            lWhr &= " (" & OtherCmbFieldName & " >= " & Dbo.SqlDate(dy) & ") and "
                        ElseIf ddlJobsOnOrAfter.SelectedIndex = 2 Then
                            lWhr &= " (" & OtherCmbFieldName & " < " & Dbo.SqlDate(dy) & ") and "
                        ElseIf ddlJobsOnOrAfter.SelectedIndex = 3 Then
                            lWhr &= " (" & OtherCmbFieldName & " <= " & Dbo.SqlDate(d2) & ") and "
                        Else
                            lWhr &= " (" & OtherCmbFieldName & " between " & Dbo.SqlDate(dy) & " and " & Dbo.SqlDate(d2) & ") and "
                        End If
                    Else
                        lWhr &= OtherCmbFieldName & "=" & GetConstraintValue(OtherCmbFieldName, OtherCmb.SelectedItem.ToString) & " and "
                    End If
                End If
            End If
        End If
    End Sub

    Public Sub LoadSelectorsEmps()

Try

            ' ILoadedRefs stays 0 while the combos reload and becomes 1 only after every step has
            ' succeeded. After an exception it stays 0.
            ILoadedRefs = 0
            NumCombos = 5
            ' Both arrays are used from index 1 to NumCombos, and index 0 is left unused.
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)

            ddlSelectDropDowns(1) = cmbClassRefs
            ddlSelectDropDowns(2) = cmbCityRefs
            ddlSelectDropDowns(3) = cmbRefRefs
            ddlSelectDropDowns(4) = cmbActiveRefs
            ddlSelectDropDowns(5) = cmbPrimaryTeamEmps
            ActualFldNames(1) = "Class"
            ActualFldNames(2) = "City"
            ActualFldNames(3) = "Lastname+', '+Firstname"
            ActualFldNames(4) = "ActiveFlag"
            ActualFldNames(5) = "TeamTitle"
            ' The join supplies the primary team title, and the base filter limits rows to the
            ' current company. It ends with " and ", which GetCmbWhr trims.
            Frm = " From WS_Employees E Left join WS_Teams T on E.PrimaryTeam_ID=T.Team_ID  "
            Whr = " E.Cmp_ID=" & Cmp_ID.ToString & " and "
            Sql = "Select Distinct Class " & Frm & GetCmbWhr(cmbClassRefs, ActualFldNames(1), Whr)
            LoadCombo(cmbClassRefs, Sql, "Class", 1)
            Sql = "Select Distinct City " & Frm & GetCmbWhr(cmbCityRefs, ActualFldNames(2), Whr)
            LoadCombo(cmbCityRefs, Sql, "City", 1)
            ' Distinct covers both name and ID, so two employees with the same name still appear
            ' as separate rows.
            Sql = "Select Distinct (Lastname+', '+Firstname) as EmpName, Employee_ID " & Frm & GetCmbWhr(cmbRefRefs, ActualFldNames(3), Whr)
            LoadCombo(cmbRefRefs, Sql, "EmpName", 1)
            Sql = "Select Distinct ActiveFlag  " & Frm & GetCmbWhr(cmbActiveRefs, ActualFldNames(4), Whr)
            LoadCombo(cmbActiveRefs, Sql, "ActiveFlag", 1)
            Sql = "Select Distinct TeamTitle  " & Frm & GetCmbWhr(cmbPrimaryTeamEmps, ActualFldNames(5), Whr)
            LoadCombo(cmbPrimaryTeamEmps, Sql, "TeamTitle", 1)

            ' The function list is filled only on the first load, so a user's choice survives
            ' later Setup calls.
            If ILoaded = 0 Then
                cmbFunctionsRefs.Items.Clear()
                cmbFunctionsRefs.Items.Add("Show All")
                cmbFunctionsRefs.Items.Add("Show Employees with No Assignments")
                cmbFunctionsRefs.Items.Add("Show Employees with No Primary Team")
                cmbFunctionsRefs.Items.Add("Show Employees with # of Assignments")
                cmbFunctionsRefs.Items.Add("Show Employees with Dues not Paid")
                cmbFunctionsRefs.Items.Add("Show Employees with Fees Owed")
                cmbFunctionsRefs.Items.Add("Show Employees with Fees Due")
                cmbFunctionsRefs.Items.Add("Show Employees with Assignments Not Paid")
                cmbFunctionsRefs.Items.Add("Show Employees with Assignments Not Notified")
                cmbFunctionsRefs.Items.Add("Show Employees with Assignments Not Confirmed")
                cmbFunctionsRefs.Items.Add("Show Employees with Assignments Not Reminded")
                cmbFunctionsRefs.Items.Add("Show Employees with MeetingsAttended<6")
                cmbFunctionsRefs.Items.Add("Show Employees without Email")
                cmbFunctionsRefs.SelectedIndex = 0
            End If
            ILoadedRefs = 1

Catch ex As Exception
    System.Windows.Forms.MessageBox.Show("LoadSelectors Employees Exception: " & ex.Message)
End Try


    End Sub

#End Region


End Class
