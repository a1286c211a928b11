' Builds and shows the Employees list tab of the all-lists form. LoadTableEmps puts a SQL
' statement together from the shared Sel, Frm, Whr, Grp and Ord pieces: the function combo chooses
' the joins, filters and grouping, and the class, active, city, name, team, time and company
' selectors narrow the result. The table is then bound to DGRefs, with image blobs shrunk first
' when pictures are shown. ILoadedRefs stays 0 while a load runs, and the combo handlers reload
' only when it is 1. Grid clicks keep IDNoRefs in step with the selected row, and the add, display
' and delete buttons act on it and then refresh.
Imports System.data.SqlClient
Imports System.IO
Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

#Region " Referrals LIST CODE "

    Private Sub LoadTableEmps()
        Try
            Dim strSel As String
            Dim strFrmF As String = ""
            Dim strFrmC As String = ""
            Dim strGrp As String = ""
            ' Zero during the load so that combo changes raised by LoadSelectorsEmps at the end
            ' don't re-enter this method through the SelectedIndexChanged handlers; it returns to
            ' 1 after the Try, even after a failure.
            ILoadedRefs = 0
            Select Case cmbFunctionsRefs.SelectedIndex
                ' These lists group their rows by strGrp, which has no Image_Content column, so
                ' the picture option is switched off and locked for them.
                Case 1, 3, 7 To 10
                    ' Do not show pictures for these
                    chkShowImage.Checked = False
                    chkShowImage.Enabled = False
                Case Else
                    chkShowImage.Enabled = True
            End Select
            ' DID is aliased EID, the name that the sort key mapping and the bShowIDs column
            ' visibility refer to.
            strSel = "Select E.Employee_ID,E.DID as EID,"
            If chkShowImage.Checked Then
                strSel &= "Image_Content, "
            End If
            strSel &= "Firstname,Lastname,StreetAddr,City,State,Zip,HomePhone,WorkPhone,CellPhone," _
          & clsGlobals.Dbo.sqlFormatDate("StartDate", 2) _
      & " as StartDate,TimeAvailable,ActiveFlag,Class,DuesPaid,FeesOwed,FeesDue,MeetingsAttended,Email," _
      & clsGlobals.Dbo.SqlFormatDbl("HourlyRate", 1) & " as HourlyRate "
            ' The plain list adds the team title and shows 'None' when PrimaryTeam_ID is 0 or
            ' null; grouped lists start again from strSel and leave this expression out.
            Sel = strSel & "," & clsGlobals.Dbo.SqlIIf("PrimaryTeam_ID=0 or " & clsGlobals.Dbo.SqlIsNull("PrimaryTeam_ID"), "'None'", "WS_Teams.TeamTitle") & " as PrimaryTeam "
            Frm = "from (WS_Employees E Left Join WS_Teams on E.PrimaryTeam_ID=WS_Teams.Team_ID) "
            ' Every list drops Employee_ID 0, and each filter below is appended to this Where
            ' clause.
            Whr = "Where E.Employee_ID <> 0 "
            Grp = ""

            Ord = "Order by E.Lastname, E.Firstname "

            If cmbFunctionsRefs.SelectedIndex > 0 Then
                '' Employees join string used for the not assigned and busiest lists
                strFrmF = "from ((WS_Employees E Left Join WS_Assignments on E.Employee_ID=WS_Assignments.Employee_ID) Left Join WS_Teams on E.PrimaryTeam_ID=WS_Teams.Team_ID) "
                '' Assignments join string used for the not paid, not notified, not confirmed and not reminded lists
                strFrmC = "from ((WS_Assignments Left Join WS_Employees E on WS_Assignments.Employee_ID=E.Employee_ID) Left Join WS_Jobs on WS_Assignments.Job_ID=WS_Jobs.Job_ID)"
                ' Lists every employee column except the image and the team title, so that Count
                ' and Sum can be taken per employee.
                strGrp = "Group by E.Employee_ID, E.DID, Firstname,Lastname,StreetAddr,City,State,Zip,HomePhone,WorkPhone,CellPhone,StartDate,TimeAvailable,ActiveFlag,Class,DuesPaid,FeesOwed,FeesDue,MeetingsAttended,Email,HourlyRate "
            End If

            ' Each branch replaces only the query parts it needs; the rest keep the defaults set
            ' above.
            If cmbFunctionsRefs.SelectedIndex = 1 Then
                ' Show Employees Not Assigned to any job
                Sel = strSel
                Frm = strFrmF
                ' The left join keeps employees that have no assignment row, and the null
                ' assignment Employee_ID selects exactly those, one row each after grouping.
                Whr = "Where (E.Employee_ID <> 0) and (" & clsGlobals.Dbo.SqlIsNull("WS_Assignments.Employee_ID") & ") "
                Grp = strGrp
            ElseIf cmbFunctionsRefs.SelectedIndex = 2 Then
                ' Show Employees that are not members of any TEAM	
                Whr = "Where (PrimaryTeam_ID=0 or " & clsGlobals.Dbo.SqlIsNull("PrimaryTeam_ID") & ") "
            ElseIf cmbFunctionsRefs.SelectedIndex = 3 Then
                '  Busiest (Most Assigments)
                Sel = strSel & ", Count(*) as NumJobs "
                ' Unmatched employees fail the <> 0 test because a null comparison is not true.
                ' Example: an employee with three assignment rows gets NumJobs 3 and sorts above
                ' one with two.
                Frm = strFrmF
                Whr = "Where (WS_Assignments.Employee_ID <> 0) "
                Grp = strGrp
                Ord = "Order by Count(*) Desc,E.Lastname, E.Firstname "
            ElseIf cmbFunctionsRefs.SelectedIndex() = 4 Then
                ' Show Employees whose Dues have not been recorded (example assume offline payments and manual recording)	
                Whr = "Where ( " & clsGlobals.Dbo.SqlIsNull("DuesPaid") & " or DuesPaid<>'Y') "
            ElseIf cmbFunctionsRefs.SelectedIndex() = 5 Then
                ' Show Employees that owe fees	
                Whr = "Where FeesOwed>0 "
            ElseIf cmbFunctionsRefs.SelectedIndex() = 6 Then
                ' Show Employees that have FeesDue > 0
                Whr = "Where FeesDue>0 "
            ElseIf cmbFunctionsRefs.SelectedIndex() = 7 Then
                ' Show Employees with unpaid assignments up until the fees due date
                Dim strPayCalc As String = ""
                ' The pay sum depends on PayMethod. Example: two assignments at rate 20 for 3
                ' hours with flat fee 10 each give 120 for "Hourly", 20 for "FlatRate" and 140 for
                ' any other value.
                If clsGlobals.DBPrefs.PayMethod = "Hourly" Then
                    strPayCalc = clsGlobals.Dbo.SqlFormatDbl("Sum(EmpHrlyRate * HoursWorked)", 3) & " as NotPaidAmount "
                ElseIf clsGlobals.DBPrefs.PayMethod = "FlatRate" Then
                    strPayCalc = clsGlobals.Dbo.SqlFormatDbl("Sum(FlatRateFee)", 3) & " as NotPaidAmount "
                Else
                    strPayCalc = clsGlobals.Dbo.SqlFormatDbl("Sum((EmpHrlyRate * HoursWorked) +FlatRateFee)", 3) & " as NotPaidAmount "
                End If

                ' #1/1/1900# marks a due date not yet chosen, so the dialog is shown here for
                ' loads that reach this list without the combo handler having asked.
                If clsGlobals.dtFeesDueDate = #1/1/1900# Then clsGlobals.dtFeesDueDate = GetFeesDueDate()
                ' The column header carries the due date in display format, so the header text
                ' changes with the date.
                Sel = strSel & ",Count(*) as [NotPaidCount:" & Format(clsGlobals.dtFeesDueDate, clsGlobals.Pref.Display_mmddyy) & "], " & strPayCalc
                Frm = strFrmC
                ' Selects unpaid assignments on jobs that are not canceled. A null start date
                ' counts as 1/1/1900, so undated jobs always qualify. The limit is one day after
                ' the due date, so for a 3/15 due date, jobs starting later on 3/15 are still
                ' counted.
                Whr = "Where WS_Assignments.Employee_ID <> 0" _
            & " and WS_Assignments.Paid <> 'Y'" _
            & " and WS_Jobs.Status <> 'Canceled'" _
            & " and " & clsGlobals.Dbo.Sqliif(clsGlobals.Dbo.SqlIsNull("JobStartDate"), clsGlobals.Dbo.SqlDate(#1/1/1900#), "JobStartDate") & " <= " & clsGlobals.Dbo.SqlDate(clsGlobals.dtFeesDueDate.AddDays(1))
                Grp = strGrp
            ElseIf cmbFunctionsRefs.SelectedIndex() = 8 Then
                '  Show Employees that have not been notified	
                Sel = strSel & ",Count(*) as [NotNotifiedCount] "
                ' Counts each employee's assignments whose Notified flag is not 'Y' on jobs that
                ' are not canceled; rows with a null flag are not counted because a null
                ' comparison is not true.
                Frm = strFrmC
                Whr = "Where WS_Assignments.Employee_ID <> 0" _
            & " and WS_Assignments.Notified <> 'Y'" _
            & " and WS_Jobs.Status <> 'Canceled' "
                Grp = strGrp
            ElseIf cmbFunctionsRefs.SelectedIndex() = 9 Then
                ' Show Employees that have not been Confirmed	
                Sel = strSel & ",Count(*) as [NotConfirmedCount] "
                ' Same shape as the not-notified list, counting assignments whose Confirmed flag
                ' is not 'Y'.
                Frm = strFrmC
                Whr = "Where WS_Assignments.Employee_ID <> 0" _
                & " and WS_Assignments.Confirmed <> 'Y'" _
                & " and WS_Jobs.Status <> 'Canceled' "
                Grp = strGrp
            ElseIf cmbFunctionsRefs.SelectedIndex() = 10 Then
                ' Show Employees that have not been Reminded
                Sel = strSel & ",Count(*) as [NotRemindedCount] "
                ' Same shape again, counting assignments whose ReminderSent flag is not 'Y'.
                Frm = strFrmC
                Whr = "Where WS_Assignments.Employee_ID <> 0" _
            & " and WS_Assignments.ReminderSent <> 'Y'" _
            & " and WS_Jobs.Status <> 'Canceled' "
                Grp = strGrp
            ElseIf cmbFunctionsRefs.SelectedIndex() = 11 Then
                ' Show Employees that need more training (MeetingsAttended < 6)
                Whr = "Where MeetingsAttended<6 "
            ElseIf cmbFunctionsRefs.SelectedIndex() = 12 Then
                ' Show Employees that have NO email	on file
                Whr = "Where (" & clsGlobals.Dbo.SqlIsNull("Email") & " or len(RTrim(Email))=0) "

            End If

            ' Selector filters are appended with "and"; "ALL" adds no filter, and single quotes
            ' are doubled inside the literal.
            If cmbClassRefs.Text <> "ALL" Then
                Whr &= " and Class='" & Replace(cmbClassRefs.Text, "'", "''") & "' "
            End If
            If cmbActiveRefs.Text <> "ALL" Then
                Whr &= " and ActiveFlag='" & Replace(cmbActiveRefs.Text, "'", "''") & "' "
            End If
            If cmbCityRefs.Text <> "ALL" Then
                Whr &= " and City='" & Replace(cmbCityRefs.Text, "'", "''") & "' "
            End If
            If cmbRefRefs.Text <> "ALL" Then
                ' The name selector's text is compared with Lastname, a comma and space, and
                ' Firstname joined in SQL.
                Whr &= " and (Lastname+', '+Firstname)='" & Replace(cmbRefRefs.Text, "'", "''") & "' "
            End If
            ' The team filter applies only to the plain list.
            If cmbFunctionsRefs.SelectedIndex = 0 Then
                If cmbPrimaryTeamEmps.Text <> "ALL" Then
                    Whr &= " and TeamTitle='" & Replace(cmbPrimaryTeamEmps.Text, "'", "''") & "' "
                End If
            End If
            ' Keeps rows whose TimeAvailable is non-null and non-blank and, converted to a date,
            ' is at or before the time picker's text; the inner IIf passes '12:00 PM' instead of a
            ' blank value to the conversion.
            If chkAvailableTime.Checked Then
                Whr &= " and (not " & clsGlobals.Dbo.SqlIsNull("TimeAvailable") _
              & ")  and Len(RTrim(" & clsGlobals.Dbo.SqlIIf(clsGlobals.Dbo.SqlIsNull("TimeAvailable"), "''", "TimeAvailable") & "))>0 " _
            & " and " & clsGlobals.Dbo.SqlCDate(clsGlobals.Dbo.SqlIIf("Len(RTrim(" & clsGlobals.Dbo.SqlIIf(clsGlobals.Dbo.SqlIsNull("TimeAvailable"), "''", "TimeAvailable") & "))>0", "TimeAvailable", "'12:00 PM'")) _
              & " <= " & clsGlobals.Dbo.SqlCDate("'" & dtStartTime.Text & "'")
            End If
            ' The company restriction is appended to every list.
            Whr &= " and E.Cmp_ID=" & clsGlobals.Cmp_ID.ToString & " "
            '' ' Not a company Specific Report force Company inclusion	 
            If strSortKeyRefs.Length > 0 Then
                ' The EID sort key is mapped to the underlying E.DID column.
                If strSortKeyRefs = "EID" Then strSortKeyRefs = "E.DID"
                Ord = "Order by " & strSortKeyRefs & strSortDirRefs
            End If

            If clsGlobals.bAddCompanyCode Then
                Sel &= ",'" & Replace(clsGlobals.Company_Code, "'", "''") & "' as Company_Code "
            End If

            Sql = Sel & Frm & Whr & Grp

            ' The order clause is added only when the select text contains the sort key.
            If Sel.Contains(strSortKeyRefs) Then
                Sql &= Ord
            End If

            DGRefs.DataBindings.Clear()
            ' Picture rows are 50 pixels high, the height ReSizeImg scales images to.
            If chkShowImage.Checked Then
                DGRefs.RowTemplate.Height = 50
            Else
                DGRefs.RowTemplate = Nothing
            End If
            TblRefs = clsGlobals.Dbo.GetTab(Sql, "RefL1")

            If chkShowImage.Checked Then
                ' The columns are cleared so they are rebuilt from the new table when it is bound.
                DGRefs.Columns.Clear()
                ' Each row's image is replaced by a thumbnail before binding.
                For Each drViewRow As DataRow In TblRefs.Rows
                    ReSizeImg(drViewRow)
                Next
            End If
            grpBtnRefs.BackColor = Color.FromArgb(255, 192, 192)
            grpSelRefs.BackColor = Color.FromArgb(255, 192, 192)
            DGRefs.DataSource = TblRefs
            DGRefs.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 192, 192)
            EmpsTab.BackColor = Color.FromArgb(255, 192, 192)
            DGRefs.BackgroundColor = Color.FromArgb(255, 192, 192)
            DGRefs.RowsDefaultCellStyle.SelectionBackColor = Color.Red
            DGRefs.RowHeadersDefaultCellStyle.SelectionBackColor = Color.FromArgb(255, 128, 128)
            DGRefs.ForeColor = Color.Black
            ' The title shows the rows listed over the employee collection count less one; the tab
            ' text repeats that total.
            lblRefsGridTitle.Text = "Employees  ( " & TblRefs.Rows.Count.ToString & " / " & (clsGlobals.XEmployees.oItems.Count - 1).ToString & " )"

            EmpsTab.Text = "Employees  (" & (clsGlobals.XEmployees.oItems.Count - 1).ToString & ")"
            DGRefs.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGRefs.AutoResizeColumns()
            If DGRefs.RowCount > 0 Then
                DGRefs.Rows(0).Selected = True
            End If

            ' Hide the Employee ID column unless actual IDs are to be shown
            DGRefs.Columns("Employee_ID").Visible = clsGlobals.bAdminShowActualIDs
            ' The EID column follows the database preference, independently of the actual-ID
            ' setting above.
            DGRefs.Columns("EID").Visible = clsGlobals.DBPrefs.bShowIDs

            If chkShowImage.Checked Then DGRefs.Columns("Image_Content").Visible = chkShowImage.Checked
            ' The image column is renamed only when pictures are shown.
            If chkShowImage.Checked Then DGRefs.Columns("Image_Content").HeaderText = "Image"

            ' Runs while ILoadedRefs is still 0, so the combo changes it causes don't start
            ' another load.
            LoadSelectorsEmps()
        Catch ex As Exception
            ' The sort key is cleared on failure, so the next load uses the default order.
            strSortKeyRefs = ""
            MessageBox.Show("AllList LoadTableEmps Problem: " & ex.Message)
        End Try
        DGRefs.RowHeadersVisible = True

        ILoadedRefs = 1
    End Sub

    ''' <summary>
    ''' Scales the row's image to 50 pixels high, keeping the aspect ratio, re-encodes it as JPEG
    ''' and writes the bytes back into the row; a null image leaves the row unchanged. Example:
    ''' 400x200 gives aspect 2.0 and a 100x50 thumbnail, and 300x200 gives 75x50.
    ''' </summary>
    Public Sub ReSizeImg(ByRef dr As DataRow)
        If Not IsDBNull(dr("Image_Content")) Then
            Dim LogoBin As Byte() = CType(dr("Image_Content"), Byte())
            Dim stmBLOBData As New MemoryStream(LogoBin)
            Dim i As Image = Image.FromStream(stmBLOBData)
            Dim Aspect As Double = i.Width / i.Height
            Dim w As Integer = 50 * Aspect
            Dim bmp As New Bitmap(i, New Size(w, 50))
            Dim bmpStream As New MemoryStream()
            bmp.Save(bmpStream, Imaging.ImageFormat.Jpeg)
            dr("Image_Content") = bmpStream.ToArray()
            bmpStream.Dispose()
            bmp.Dispose()
            i.Dispose()
            stmBLOBData.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Shows the due-date dialog modally and returns whatever clsGlobals.dtFeesDueDate holds once
    ''' the dialog closes; this method does not set that value itself.
    ''' </summary>
    Public Function GetFeesDueDate() As Date
        Dim frmFeesDueDate As New formEmpFeesDueDate
        frmFeesDueDate.ShowDialog()
        frmFeesDueDate.Dispose()

        Return clsGlobals.dtFeesDueDate
    End Function

    ''' <summary>
    ''' Reloads the selectors and the list only when employees are flagged as changed, then clears
    ''' the flag.
    ''' </summary>
    Public Sub initRefs()
        If clsGlobals.blnEmpsChanged Then
            LoadSelectorsEmps()

            LoadTableEmps()
        End If
        clsGlobals.blnEmpsChanged = False
    End Sub


    Private Sub DataGridRefs_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
               Handles DGRefs.Click
        ' Click and current-cell changes both keep IDNoRefs in step with the grid selection
        ' through GetIDNo.
        GetIDNo(DGRefs, IDNoRefs)
    End Sub

    Private Sub DataGridRefs_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles DGRefs.CurrentCellChanged
        GetIDNo(DGRefs, IDNoRefs)
    End Sub

    ''' <summary>
    ''' Runs on the button and on a grid double-click; an ID of 0 opens nothing, but InitTables
    ''' always runs.
    ''' </summary>
    Private Sub btnDisplayRefs_Click(ByVal sender As Object, ByVal ev As System.EventArgs) _
                Handles btnDisplayRefs.Click, DGRefs.DoubleClick
        Dim O As New clsEmployee
        GetIDNo(DGRefs, IDNoRefs)

        If IDNoRefs <> 0 Then
            O.ItemID = IDNoRefs
            O.Show(O.ItemID)
        End If
        InitTables()
    End Sub

    Private Sub btnDeleteRefs_Click(ByVal sender As System.Object, ByVal ev As System.EventArgs) _
                Handles btnDeleteRefs.Click
        Dim O As New clsEmployee
        GetIDNo(DGRefs, IDNoRefs)
        ''  ' Remove the record from the DB
        If Not clsGlobals.XEmployees.GetItem(IDNoRefs, O) Then
            MessageBox.Show("No Employee is currently selected." _
                            , "No Employee selected." _
                            , MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If O.IsOkToRemoveFromDB(True) Then
            clsGlobals.XEmployees.Remove(IDNoRefs)
            InitItemsTables()
        End If
    End Sub

    Private Sub btnAddRefs_Click(ByVal sender As Object, ByVal ev As System.EventArgs) Handles btnAddRefs.Click
        ' Opens the employee with ItemID 0, the value the display handler treats as no selection,
        ' then refreshes the tables.
        Dim O As New clsEmployee
        O.ItemID = 0
        O.Show(O.ItemID)

        InitTables()
    End Sub


    ''' <summary>
    ''' One handler serves five selector combos; changes made before the first load completes, or
    ''' during a load, are ignored.
    ''' </summary>
    Private Sub cmbActiveRefs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRefRefs.SelectedIndexChanged, cmbClassRefs.SelectedIndexChanged, cmbCityRefs.SelectedIndexChanged, cmbActiveRefs.SelectedIndexChanged, cmbPrimaryTeamEmps.SelectedIndexChanged
        If ILoadedRefs = 1 Then
            LoadTableEmps()
        End If
    End Sub

    Private Sub cmbFunctionsRefs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFunctionsRefs.SelectedIndexChanged
        ' Choosing the unpaid list asks for the due date every time, before the reload.
        If cmbFunctionsRefs.SelectedIndex = 7 Then
            clsGlobals.dtFeesDueDate = GetFeesDueDate()
        End If
        If ILoadedRefs = 1 Then
            LoadTableEmps()
        End If

    End Sub

    ''' <summary>
    ''' The grid takes whatever height is left between the selector group and the button group.
    ''' </summary>
    Private Sub ScreenSetupRefs()
        ' Lays out the tab: selectors on top, grid below, buttons centered at the bottom

        TC.Width = ClientSize.Width
        TC.Height = ClientSize.Height

        IWidth = TC.DisplayRectangle.Width
        IHeight = TC.DisplayRectangle.Height

        grpSelRefs.Left = 0
        grpSelRefs.Top = 0
        grpSelRefs.Width = IWidth

        DGRefs.Left = 0
        DGRefs.Top = grpSelRefs.Top + grpSelRefs.Height
        DGRefs.Width = IWidth
        ' Example: display height 600, selector group 100 and buttons 40 give a grid top of 100, a
        ' grid height of 460 and a button top of 560.
        DGRefs.Height = IHeight - (DGRefs.Top + grpBtnRefs.Height + 0)

        grpBtnRefs.Left = (IWidth - grpBtnRefs.Width) \ 2   ' Centered
        grpBtnRefs.Top = DGRefs.Top + DGRefs.Height + 0
    End Sub


    ''' <summary>
    ''' Autofits the late-bound sheet's columns in order and stops after NEESel of them. Because the
    ''' count is checked after each fit, the first column is fitted even when NEESel is 0 or less.
    ''' </summary>
    Public Sub SetExcelAutoFit(ByVal NEESel As Integer, ByVal OSheet As Object)
        Dim col As Integer = 0

        For Each C As Object In OSheet.columns
            C.EntireColumn.AutoFit()
            col += 1
            If col >= NEESel Then
                Exit For
            End If
        Next
    End Sub
#End Region

End Class
