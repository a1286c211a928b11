' Holds the Team Memberships, Teams, Customers and Sites tabs of the list form, each built on the
' same pattern. A LoadSelectors routine fills that tab's filter combos with distinct column values
' for the current company. A LoadTable routine builds SQL from the combo texts, the stored sort
' key and the company ID, binds the result to the grid, styles it, and then reloads the selectors.
' Column header clicks only store a sort key and direction, which take effect on the next table
' load. The form-level fields Sel, Frm, Whr, Sql, Ord, NumCombos, ActualFldNames and
' ddlSelectDropDowns are shared and rebuilt by every load, so one load must finish before another
' starts.
Partial Public Class formAllList
    Inherits System.Windows.Forms.Form

    'TEAMS

    'TMEMS

    'CUSTOMERS

    'SITES


#Region "TMEMs"

    ''' <summary>
    ''' Records the clicked column as the memberships sort key and does not reload the grid itself.
    ''' </summary>
    Private Sub DGTmems_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGTMems.ColumnHeaderMouseClick
        Dim strSelKey As String

        strSelKey = strSortKeyTmems
        strSortKeyTmems = TblTmems.Columns(e.ColumnIndex).ToString

        ' Display columns built from joins are mapped to SQL expressions. For example, clicking
        ' the TeamLead header stores "TL.Lastname + ', '+ TL.Firstname", which sorts on the alias
        ' TL.
        Select Case strSortKeyTmems
            Case "CustomerName"
                strSortKeyTmems = "CustomerName+Tmems.TmemName"
            Case "Employee"
                strSortKeyTmems = "E.Lastname + ', '+ E.Firstname"
            Case "TeamLead"
                strSortKeyTmems = "TL.Lastname + ', '+ TL.Firstname"
        End Select

        ' strSortSql turns the grid's current SortOrder into the direction text that is appended
        ' directly after the key in the Order by clause.
        strSortDirTmems = strSortSql(DGTMems.SortOrder)
    End Sub

    Private Sub btnDeleteTmemsAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTmemsAll.Click
        Dim strMsg As String

        ' oItems.Count - 1 is treated as the total number of items, as in the grid titles. If 5
        ' rows are shown out of 8 items, the wording warns that hidden memberships will be deleted
        ' too.
        If (DGTMems.RowCount <> (XTmems.oItems.Count - 1)) Then
            strMsg = "Delete all Team Memberships (Including Undisplayed Team Memberships)?"
        Else
            strMsg = "Delete all Team Memberships?"
        End If
        If MessageBox.Show(strMsg, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Deletes from the whole collection whatever the current filters are, then refreshes
            ' the tables from it.
            XTmems.DeleteAllItems()
            InitItemsTables()
            MessageBox.Show("All Team Memberships Deleted.", "Team Memberships Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region
#Region "TEAMS"
    Sub LoadSelectorsTeams()
        Try
            ' When teams are disabled, the routine exits before ILoadedTeams is touched, so the
            ' flag keeps its previous value.
            If Not DBPrefs.bEnableTeams Then Exit Sub
            ' Holds the flag at 0 while the combos refill, because the combo change handlers
            ' reload the table only when it is 1.
            ILoadedTeams = 0

            ' ActualFldNames and ddlSelectDropDowns are parallel, 1-based arrays that pair each
            ' filter combo with its column. ReDim to NumCombos leaves index 0 unused.
            NumCombos = 2
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)
            ddlSelectDropDowns(1) = cmbTeamTitle : ddlSelectDropDowns(2) = cmbTeamType

            ActualFldNames(1) = "TeamTitle"
            ActualFldNames(2) = "TeamType"

            ' The prefix ends in " and " so that GetCmbWhr can append further conditions after the
            ' company filter.
            Whr = " WS_Teams.Cmp_ID=" & Cmp_ID.ToString & " and "
            Sql = "Select Distinct TeamTitle From WS_Teams " & GetCmbWhr(cmbTeamTitle, ActualFldNames(1), Whr)
            LoadCombo(cmbTeamTitle, Sql, "TeamTitle", 1)
            Sql = "Select Distinct TeamType From WS_Teams " & GetCmbWhr(cmbTeamType, ActualFldNames(2), Whr)
            LoadCombo(cmbTeamType, Sql, "TeamType", 1)

            ' Set only after both combos have loaded. If an exception occurs, the flag stays 0 and
            ' the change handlers do nothing until a later load succeeds.
            ILoadedTeams = 1

        Catch exp As Exception
            MessageBox.Show("LoadSelectors Teams Exception: " & exp.Message)
        End Try
    End Sub

    Private Sub LoadTableTeams()
        Try
            If Not DBPrefs.bEnableTeams Then Exit Sub

            ' The left join can leave E empty, so TeamLead shows a single space when no employee
            ' matches and "Last, First" otherwise.
            Sel = "Select T.Team_ID, T.DID as TID, T.TeamTitle, T.TeamType, " & Dbo.Sqliif(Dbo.SqlIsNull("E.Employee_ID"), "' '", "(E.Lastname + ', '+ E.Firstname)") & " as TeamLead "
            Frm = "from WS_Teams T left join WS_Employees E on T.TeamLead_ID=E.Employee_ID "
            ' Rows whose Team_ID is 0 are always excluded from the list.
            Whr = "Where Team_ID <> 0 "
            ' The text "ALL" means no filter on that column. Single quotes are doubled so that a
            ' title such as O'Neil is sent as 'O''Neil'.
            If cmbTeamTitle.Text <> "ALL" Then
                Whr += " and TeamTitle='" + Replace(cmbTeamTitle.Text, "'", "''") + "' "
            End If
            If cmbTeamType.Text <> "ALL" Then
                Whr += " and TeamType='" + Replace(cmbTeamType.Text, "'", "''") + "' "
            End If

            If strSortKeyTeams.Length = 0 Then
                strSortKeyTeams = "TeamTitle"
            End If

            ' TID is only an output alias, so sorting on it has to use the underlying T.DID
            ' column.
            If strSortKeyTeams = "TID" Then
                strSortKeyTeams = "T.DID"
            End If

            Whr += " and T.Cmp_ID=" & Cmp_ID.ToString & " "
            Ord = "Order by " & strSortKeyTeams & strSortDirTeams
            Sql = Sel & Frm & Whr
            ' Order by is added only when the key text occurs in the select list. A key that is
            ' not found there leaves the query unsorted instead of sending an unknown column to
            ' the database.
            If Sel.Contains(strSortKeyTeams) Then
                Sql += Ord
            End If

            ' Clears any bindings on the grid before the new table is assigned as its DataSource.
            DGTeams.DataBindings.Clear()
            grpBtnTeams.BackColor = Color.FromArgb(255, 224, 192)
            grpSelTeams.BackColor = Color.FromArgb(255, 224, 192)
            TblTeams = Dbo.GetTab(Sql, "TeamL1")
            DGTeams.DataSource = TblTeams
            DGTeams.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 224, 192)
            TeamsTab.BackColor = Color.FromArgb(255, 224, 192)
            DGTeams.BackgroundColor = Color.FromArgb(255, 224, 192)
            DGTeams.RowsDefaultCellStyle.SelectionBackColor = Color.FromArgb(255, 128, 0)
            DGTeams.RowHeadersDefaultCellStyle.SelectionBackColor = Color.FromArgb(255, 192, 128)
            DGTeams.ForeColor = Color.Black
            ' The title shows the filtered row count against the collection total, for example "(
            ' 3 / 10 )".
            lblTeamsGridTitle.Text = "Employee Teams  ( " & TblTeams.Rows.Count.ToString & " / " & (XTeams.oItems.Count - 1).ToString & " )"
            TeamsTab.Text = "Employee Teams (" & (XTeams.oItems.Count - 1).ToString & ")"
            DGTeams.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGTeams.AutoResizeColumns()
            ' Selects the first row so that a selected row exists for the ID lookups that follow.
            If (DGTeams.RowCount > 0) Then DGTeams.Rows(0).Selected = True
            ' The internal key column and the display-ID column have separate visibility settings.
            DGTeams.Columns("Team_ID").Visible = bAdminShowActualIDs
            DGTeams.Columns("TID").Visible = DBPrefs.bShowIDs

            ' Refreshes the filter combos so they match the data just loaded. ILoadedTeams is 0
            ' during that refresh, so it cannot re-enter this routine.
            LoadSelectorsTeams()
        Catch exp As Exception
            ' Clearing the key makes the next load fall back to TeamTitle, so a key that broke the
            ' query is not reused.
            strSortKeyTeams = ""
            MessageBox.Show("AllList LoadTableTeams Problem: " & exp.Message)
        End Try
        ' Runs after the Try block, whether or not the load succeeded.
        DGTeams.RowHeadersVisible = True
    End Sub

    ''' <summary>
    ''' Reloads only when blnTeamsChanged is set. The flag is cleared in either case, so repeated
    ''' tab clicks do not query again.
    ''' </summary>
    Public Sub initTeams()
        If (blnTeamsChanged) Then
            LoadSelectorsTeams()
            LoadTableTeams()
        End If
        blnTeamsChanged = False
    End Sub

    ''' <summary>
    ''' Stacks the selector group at the top and the grid below it, with the button group centred
    ''' under the grid. With an 800x600 area, a 60-high selector group and a 300x40 button group,
    ''' the grid is 500 high and the buttons sit at Left 250, Top 560.
    ''' </summary>
    Private Sub ScreenSetupTeams()
        IWidth = TC.DisplayRectangle.Width
        IHeight = TC.DisplayRectangle.Height

        grpSelTeams.Left = 0
        grpSelTeams.Top = 0
        grpSelTeams.Width = IWidth

        DGTeams.Left = 0
        DGTeams.Top = grpSelTeams.Top + grpSelTeams.Height
        DGTeams.Left = 0
        DGTeams.Width = IWidth
        ' The grid height is whatever remains after the selector group above and the button group
        ' below.
        DGTeams.Height = IHeight - (DGTeams.Top + grpBtnTeams.Height + 0)

        grpBtnTeams.Left = (IWidth - grpBtnTeams.Width) \ 2
        grpBtnTeams.Top = DGTeams.Top + DGTeams.Height + 0
    End Sub

    ''' <summary>
    ''' Keeps IDNoTeams in step with the selected row so that the display and delete buttons act on
    ''' it.
    ''' </summary>
    Private Sub DGTeams_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGTeams.Click
        GetIDNo(DGTeams, IDNoTeams)
    End Sub

    Private Sub DGTeams_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGTeams.CurrentCellChanged
        GetIDNo(DGTeams, IDNoTeams)
    End Sub

    ''' <summary>
    ''' Also handles grid double-clicks. An ID of 0 means no team is selected, and nothing is shown.
    ''' The tables are refreshed either way.
    ''' </summary>
    Private Sub btnDisplayTeams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayTeams.Click, DGTeams.DoubleClick
        Dim fs As New clsTeam
        GetIDNo(DGTeams, IDNoTeams)
        If (IDNoTeams = 0) Then
        Else
            fs.ItemID = IDNoTeams
            fs.Show(fs.ItemID)
        End If
        InitTables()
    End Sub

    Private Sub btnDeleteTeams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTeams.Click
        Dim fs As New clsTeam
        GetIDNo(DGTeams, IDNoTeams)
        ' GetTeam fills fs for the selected ID and returns False when there is no such team.
        If Not GetTeam(IDNoTeams, fs) Then
            MessageBox.Show("No Team is currently selected.", "No Team selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The removal goes ahead only if the team object's own check allows it. The True
            ' argument is passed to that check.
            If fs.IsOkToRemoveFromDB(True) Then
                XTeams.Remove(IDNoTeams)
                InitItemsTables()
            End If
        End If
    End Sub

    Private Sub btnAddTeams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddTeams.Click
        Dim fs As New clsTeam
        ' An ItemID of 0 opens the team screen for a new team. InitTables afterwards refreshes the
        ' lists.
        fs.ItemID = 0
        fs.Show(fs.ItemID)
        InitTables()
    End Sub

    ''' <summary>
    ''' Handles both team combos. The table is reloaded only after the selectors have finished
    ''' loading.
    ''' </summary>
    Private Sub cmbTeamTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTeamTitle.SelectedIndexChanged, cmbTeamType.SelectedIndexChanged
        If ILoadedTeams = 1 Then
            LoadTableTeams()
        End If
    End Sub

    Private Sub TeamsTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TeamsTab.Click
        initTeams()
    End Sub

    ''' <summary>
    ''' Deletes only the rows in the current filtered table, not the whole collection.
    ''' </summary>
    Private Sub btnDeleteTeamsAllDisplayed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTeamsAllDisplayed.Click
        Dim dRow As DataRow, i As Integer = -1, iDeleted As Integer

        If MessageBox.Show("Delete all Teams in the current Display List?", "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            For Each dRow In TblTeams.Rows
                i = i + 1
                ' Item(0) is Team_ID, because it is the first column in the select list. IDNoTeams
                ' is left holding the last row's ID after the loop.
                IDNoTeams = dRow.Item(0)
                ' ChkRemove returns True when it removed the team, and only those teams are
                ' counted.
                If XTeams.ChkRemove(IDNoTeams) Then iDeleted = iDeleted + 1
            Next
            InitItemsTables()
            ' The confirmation appears only when at least one team was actually deleted.
            If iDeleted > 0 Then MessageBox.Show((iDeleted).ToString & " Teams Deleted.", "Teams Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub TeamsTab_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TeamsTab.Enter
    End Sub

    Private Sub btnShowAllTeams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAllTeams.Click
        ' Setting an index that is already 0 raises no change event, so the explicit reload below
        ' makes sure the grid is refreshed.
        cmbTeamTitle.SelectedIndex = 0
        cmbTeamType.SelectedIndex = 0
        If ILoadedTeams = 1 Then
            LoadTableTeams()
        End If
    End Sub

    Private Sub DGTeams_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGTeams.ColumnHeaderMouseClick
        Dim strSelKey As String

        strSelKey = strSortKeyTeams
        strSortKeyTeams = TblTeams.Columns(e.ColumnIndex).ToString
        ' Only TeamLead needs mapping here. TID is translated to T.DID when the table loads.
        If strSortKeyTeams = "TeamLead" Then strSortKeyTeams = "E.Lastname + ', '+ E.Firstname"
        strSortDirTeams = strSortSql(DGTeams.SortOrder)
    End Sub

    Private Sub btnDeleteTeamsAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTeamsAll.Click
        Dim strMsg As String

        ' As with memberships, a row count that differs from the collection total changes the
        ' prompt to warn about hidden teams.
        If (DGTeams.RowCount <> (XTeams.oItems.Count - 1)) Then
            strMsg = "Delete all Teams (Including Undisplayed Teams)?"
        Else
            strMsg = "Delete all Teams?"
        End If
        If MessageBox.Show(strMsg, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            XTeams.DeleteAllItems()
            InitItemsTables()
            MessageBox.Show("All Teams Deleted.", "Teams Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region
#Region "CUSTOMERS"

    ''' <summary>
    ''' Loads the three customer filter combos from distinct values in WS_Customers for the current
    ''' company.
    ''' </summary>
    Sub LoadSelectorsCustomer()
        Try
            ILoadedCustomer = 0

            NumCombos = 3
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)
            ddlSelectDropDowns(1) = cmbCustomerType
            ddlSelectDropDowns(2) = cmbStateCustomer
            ddlSelectDropDowns(3) = cmbCityCustomer

            ActualFldNames(1) = "CustomerType"
            ActualFldNames(2) = "State"
            ActualFldNames(3) = "City"

            ' A single table is queried, so Cmp_ID needs no table prefix here.
            Whr = " Cmp_ID=" & Cmp_ID.ToString & " and "
            Sql = "Select Distinct CustomerType From WS_Customers " & GetCmbWhr(cmbCustomerType, ActualFldNames(1), Whr)
            LoadCombo(cmbCustomerType, Sql, "CustomerType", 1)
            Sql = "Select Distinct State From WS_Customers " & GetCmbWhr(cmbStateCustomer, ActualFldNames(2), Whr)
            LoadCombo(cmbStateCustomer, Sql, "State", 1)
            Sql = "Select Distinct City From WS_Customers " & GetCmbWhr(cmbCityCustomer, ActualFldNames(3), Whr)
            LoadCombo(cmbCityCustomer, Sql, "City", 1)

            ' Marks the customer selectors as loaded so that the combo handlers may reload the
            ' table.
            ILoadedCustomer = 1

        Catch exp As Exception
            MessageBox.Show("LoadSelectors Customers Exception: " & exp.Message)
        End Try
    End Sub

    Private Sub LoadTableCustomers()
        Try
            ' Customer_ID is the first column, which the delete-displayed loop reads as Item(0).
            ' DID is exposed as CID.
            Sel = "Select Customer_ID,DID as CID,CustomerName,StreetAddr,City,State, Zip, Phone, CustContactFirstName, CustContactLastName, CustContactPhone, CustContactCellPhone, Email, CustomerType "
            Frm = "from WS_Customers "
            Whr = "Where Customer_ID <> 0 "
            If (cmbCustomerType.Text <> "ALL") Then
                Whr += " and CustomerType='" + Replace(cmbCustomerType.Text, "'", "''") + "' "
            End If
            If (cmbStateCustomer.Text <> "ALL") Then
                Whr += " and State='" + Replace(cmbStateCustomer.Text, "'", "''") + "' "
            End If
            If (cmbCityCustomer.Text <> "ALL") Then
                Whr += " and City='" + Replace(cmbCityCustomer.Text, "'", "''") + "' "
            End If

            ' Defaults the sort to CustomerName and maps the CID alias back to DID. DID appears in
            ' the select list, so the Order by is kept.
            If (strSortKeyCustomers.Length = 0) Then strSortKeyCustomers = "CustomerName"
            If (strSortKeyCustomers = "CID") Then strSortKeyCustomers = "DID"

            Whr += " and WS_Customers.Cmp_ID=" & Cmp_ID.ToString
            Ord = " Order by " & strSortKeyCustomers & strSortDirCustomers
            Sql = Sel & Frm & Whr
            ' Customer header keys are raw column names, so any column clicked in this grid passes
            ' the containment check.
            If (Sel.Contains(strSortKeyCustomers)) Then Sql += Ord
            TblCustomer = Dbo.GetTab(Sql, "CustomerL1")

            grpBtnCustomers.BackColor = Color.FromArgb(192, 255, 192)


            grpSelCustomers.BackColor = Color.FromArgb(192, 255, 192)

            DGCustomers.DataSource = TblCustomer
            DGCustomers.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(192, 255, 192)
            CustomersTab.BackColor = Color.FromArgb(192, 255, 192)
            DGCustomers.BackgroundColor = Color.FromArgb(192, 255, 192)
            DGCustomers.RowsDefaultCellStyle.SelectionBackColor = Color.FromArgb(0, 192, 0)
            DGCustomers.RowHeadersDefaultCellStyle.SelectionBackColor = Color.FromArgb(128, 255, 128)
            DGCustomers.ForeColor = Color.Black
            lblCustomersGridTitle.Text = "Customers  ( " & TblCustomer.Rows.Count.ToString & " / " & (XCustomers.oItems.Count - 1).ToString & " )"
            CustomersTab.Text = "Customers (" & (XCustomers.oItems.Count - 1).ToString & ")"
            DGCustomers.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            DGCustomers.AutoResizeColumns()
            If (DGCustomers.RowCount > 0) Then DGCustomers.Rows(0).Selected = True
            DGCustomers.Columns("Customer_ID").Visible = bAdminShowActualIDs
            DGCustomers.Columns("CID").Visible = DBPrefs.bShowIDs

            ' The selectors are reloaded after the table, as for teams. ILoadedCustomer is reset
            ' to 1 when that succeeds.
            LoadSelectorsCustomer()
        Catch exp As Exception
            ' Resets the sort key so that the next load falls back to CustomerName.
            strSortKeyCustomers = ""
            MessageBox.Show("AllList LoadTableCustomers Problem: " & exp.Message)
        End Try
        DGCustomers.RowHeadersVisible = True
    End Sub

    ''' <summary>
    ''' Reloads customers only when flagged as changed, and always clears the flag.
    ''' </summary>
    Public Sub initCustomers()
        If (blnCustomersChanged) Then
            LoadSelectorsCustomer()
            LoadTableCustomers()
        End If
        blnCustomersChanged = False
    End Sub

    ''' <summary>
    ''' Despite its name, this handles the customer State combo.
    ''' </summary>
    Private Sub cmbStateSites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStateCustomer.SelectedIndexChanged
        If ILoadedCustomer = 1 Then
            LoadTableCustomers()
        End If
    End Sub

    Private Sub DGCustomers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGCustomers.Click
        GetIDNo(DGCustomers, IDNoCustomer)
    End Sub

    Private Sub DGCustomers_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGCustomers.CurrentCellChanged
        GetIDNo(DGCustomers, IDNoCustomer)
    End Sub

    ''' <summary>
    ''' Also handles grid double-clicks. It opens the selected customer only when its ID is non-zero
    ''' and always refreshes the tables afterwards.
    ''' </summary>
    Private Sub btnDisplayCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayCustomer.Click, DGCustomers.DoubleClick
        Dim fs As New clsCustomer
        GetIDNo(DGCustomers, IDNoCustomer)
        If (IDNoCustomer = 0) Then
        Else
            fs.ItemID = IDNoCustomer
            fs.Show(fs.ItemID)
        End If
        InitTables()
    End Sub

    Private Sub btnDeleteCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCustomer.Click
        Dim fs As New clsCustomer
        GetIDNo(DGCustomers, IDNoCustomer)
        ' GetCustomer returns False when the selected ID has no matching customer, so nothing is
        ' removed.
        If Not GetCustomer(IDNoCustomer, fs) Then
            MessageBox.Show("No Customer is currently selected.", "No Customer selected.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If fs.IsOkToRemoveFromDB(True) Then
                XCustomers.Remove(IDNoCustomer)
                InitItemsTables()
            End If
        End If
    End Sub

    Private Sub btnAddCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCustomer.Click
        Dim fs As New clsCustomer
        ' An ItemID of 0 opens the customer screen for a new customer.
        fs.ItemID = 0
        fs.Show(fs.ItemID)
        InitTables()
    End Sub

    Private Sub cmbCityCustomer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCityCustomer.SelectedIndexChanged
        If ILoadedCustomer = 1 Then
            LoadTableCustomers()
        End If
    End Sub

    Private Sub cmbCustomerType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCustomerType.SelectedIndexChanged
        If ILoadedCustomer = 1 Then
            LoadTableCustomers()
        End If
    End Sub

    Private Sub ScreenSetupCustomer()
        IWidth = TC.DisplayRectangle.Width
        IHeight = TC.DisplayRectangle.Height

        grpSelCustomers.Left = 0
        grpSelCustomers.Top = 0
        grpSelCustomers.Width = IWidth

        DGCustomers.Left = 0
        DGCustomers.Top = grpSelCustomers.Top + grpSelCustomers.Height
        DGCustomers.Width = IWidth
        ' As for teams, the grid fills the space between the selector group and the button group.
        DGCustomers.Height = IHeight - (DGCustomers.Top + grpBtnCustomers.Height + 0)


        grpBtnCustomers.Left = (IWidth - grpBtnCustomers.Width) \ 2

        grpBtnCustomers.Top = DGCustomers.Top + DGCustomers.Height + 0

    End Sub

    Private Sub CustomerTabs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomersTab.Click
        initCustomers()
    End Sub

    ''' <summary>
    ''' Resets the three customer filters to their first entries and reloads. The reload covers
    ''' filters that were already at index 0 and raise no event.
    ''' </summary>
    Private Sub btnShowAllSch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAllSch.Click
        cmbCustomerType.SelectedIndex = 0
        cmbStateCustomer.SelectedIndex = 0
        cmbCityCustomer.SelectedIndex = 0
        If ILoadedCustomer = 1 Then
            LoadTableCustomers()
        End If
    End Sub

    Private Sub DGCustomers_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGCustomers.ColumnHeaderMouseClick
        Dim strSelKey As String

        strSelKey = strSortKeyCustomers
        ' Stores the clicked column name unchanged. The direction comes from the grid's current
        ' sort order.
        strSortKeyCustomers = TblCustomer.Columns(e.ColumnIndex).ToString
        strSortDirCustomers = strSortSql(DGCustomers.SortOrder)
    End Sub

    Private Sub btnDeleteCustomersAllDisplayed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCustomersAllDisplayed.Click
        Dim dRow As DataRow, i As Integer = -1, iDeleted As Integer

        If MessageBox.Show("Delete all Customers in the current Display List?", "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            For Each dRow In TblCustomer.Rows
                i = i + 1

                ' Reads Customer_ID from the first column of each displayed row.
                IDNoCustomer = dRow.Item(0)
                If XCustomers.ChkRemove(IDNoCustomer) Then iDeleted = iDeleted + 1

            Next
            ' Uses InitAllItemsTables, a wider refresh than the InitItemsTables call in the Teams
            ' handlers.
            InitAllItemsTables()
            If iDeleted > 0 Then MessageBox.Show((iDeleted).ToString & " Customers Deleted.", "Customers Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnDeleteCustomersAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCustomersAll.Click
        Dim strMsg As String

        ' The prompt states that deleting customers also deletes all Sites, Jobs and Assignments,
        ' and warns about hidden customers when the counts differ.
        If (DGCustomers.RowCount <> (XCustomers.oItems.Count - 1)) Then
            strMsg = "Delete all Customers (Including Undisplayed Customers) (This will also delete all Sites, Jobs, and Assignments)?"
        Else
            strMsg = "Delete all Customers (and all Sites, Jobs, and Assignments)?"
        End If
        If MessageBox.Show(strMsg, "Delete Confirm.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Clears the whole customer collection and then refreshes every item table.
            XCustomers.DeleteAllItems()
            InitAllItemsTables()
            MessageBox.Show("All Customers (and all Sites) Deleted.", "Customers Deleted.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region
#Region "SITES"

    ''' <summary>
    ''' Loads the four site filter combos, including the owning customer's name from the joined
    ''' customer table.
    ''' </summary>
    Sub LoadSelectorsSites()
        Try
            ILoadedSites = 0

            NumCombos = 4
            ReDim ActualFldNames(NumCombos)
            ReDim ddlSelectDropDowns(NumCombos)
            ddlSelectDropDowns(1) = cmbClassSites
            ddlSelectDropDowns(2) = cmbSiteType
            ddlSelectDropDowns(3) = cmbSiteName
            ddlSelectDropDowns(4) = cmbCustomerSites

            ActualFldNames(1) = "Class"
            ActualFldNames(2) = "SiteType"
            ActualFldNames(3) = "SiteName"
            ActualFldNames(4) = "CustomerName"

            ' The left join keeps sites that have no matching customer.
            Frm = "from (WS_Sites Left Join WS_Customers on WS_Sites.Customer_ID=WS_Customers.Customer_ID) "
            ' Cmp_ID is qualified with WS_Sites because WS_Customers has a Cmp_ID column as well.
            Whr = " WS_Sites.Cmp_ID=" & Cmp_ID.ToString & " and "
            Sql = "Select Distinct Class " & Frm & GetCmbWhr(cmbClassSites, ActualFldNames(1), Whr)
            LoadCombo(cmbClassSites, Sql, "Class", 1)
            Sql = "Select Distinct SiteType " & Frm & GetCmbWhr(cmbSiteType, ActualFldNames(2), Whr)
            LoadCombo(cmbSiteType, Sql, "SiteType", 1)
            Sql = "Select Distinct SiteName " & Frm & GetCmbWhr(cmbSiteName, ActualFldNames(3), Whr)
            LoadCombo(cmbSiteName, Sql, "SiteName", 1)
            ' Customer_ID is selected with the name, so two customers that share a name each get
            ' their own distinct row.
            Sql = "Select Distinct CustomerName, WS_Customers.Customer_ID  " & Frm & GetCmbWhr(cmbCustomerSites, ActualFldNames(4), Whr)
            LoadCombo(cmbCustomerSites, Sql, "CustomerName", 1)

            ' Set only after all four combos have loaded. On an exception it stays 0.
            ILoadedSites = 1

        Catch exp As Exception
            MessageBox.Show("LoadSelectors Sites Exception: " & exp.Message)
        End Try
    End Sub

#End Region


End Class
