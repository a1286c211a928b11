Imports WorkSched

''' <summary>
''' Customers and Customer Sites: the add/edit forms' save and delete paths and the All List tabs'
''' buttons, selectors and sorts, on a new database opened as the program opens one.
''' </summary>
Public Class CustomerSiteTests

    ' As the program shows the All List form once a database is open.
    Private Shared Sub ShowAllList(Optional ByVal Sites As Boolean = False)
        ' The item tables are loaded before the form is shown, so the grids start from the fresh
        ' database.
        clsGlobals.frmAll2.InitAllTables()
        clsGlobals.frmAll2.Show()
        ' The Sites flag chooses which All List tab is on top.
        clsGlobals.frmAll2.TC.SelectedTab = If(Sites, clsGlobals.frmAll2.SitesTab, clsGlobals.frmAll2.CustomersTab)
    End Sub

    ''' <summary>
    ''' The customer form is driven without being shown. ShowItem = 0 picks the "(new)" entry, and
    ''' AskSave(False) must report the save.
    ''' </summary>
    Private Shared Function AddCustomer(ByVal Name As String, ByVal Type As String, ByVal City As String) As clsCustomer
        Dim F As New formCustomerAddEdit
        F.Setup() : F.ShowItem = 0
        F.txtName.Text = Name : F.txtCustomerType.Text = Type : F.txtCity.Text = City
        Assert.True(F.AskSave(False))
        Dim C As clsItem = Nothing
        ' FindItemWithText returns whether the name was found and passes the item back in C.
        Assert.True(clsGlobals.XCustomers.FindItemWithText(Name, C))
        Return DirectCast(C, clsCustomer)
    End Function

    ''' <summary>
    ''' Unlike AddCustomer, the result of AskSave is not asserted here. The lookup that follows
    ''' fails if the site was not saved.
    ''' </summary>
    Private Shared Function AddSite(ByVal Cust As String, ByVal Name As String, ByVal Clss As String, ByVal Type As String) As clsSite
        Dim F As New formSiteAddEdit
        F.Setup() : F.ShowItem = 0
        ' The Type argument goes into txtAgeGroup, which is stored as the site's SiteType. For
        ' example, "Gym" is checked later in this file.
        F.cmbCustomer.SelectedItem = Cust : F.txtSiteName.Text = Name : F.txtClass.Text = Clss : F.txtAgeGroup.Text = Type
        F.AskSave(False)
        Dim S As clsItem = Nothing
        ' A site's item text is its customer name, a space and its site name, such as "Acme
        ' North".
        Assert.True(clsGlobals.XSites.FindItemWithText(Cust & " " & Name, S))
        Return DirectCast(S, clsSite)
    End Function

    ' A job on the site with one assignment, as the jobs list would store them.
    Private Shared Sub AddJob(ByVal S As clsSite)
        clsGlobals.Dbo.GenNonQuerySql("Insert into WS_Jobs (DID,JobTitle,Site_ID,Cmp_ID) values (1,'Game'," & S.ItemID & ",1)")
        ' The highest Job_ID is the row just inserted, since no other job is added in between.
        Dim JobID As Integer = CInt(clsGlobals.Dbo.GetTab("Select Max(Job_ID) as J from WS_Jobs", "J").Rows(0)(0))
        ' The assignment uses Employee_ID 0 at position 1, so no employee row is needed.
        clsGlobals.Dbo.GenNonQuerySql("Insert into WS_Assignments (DID,Job_ID,Employee_ID,Pos,Cmp_ID) values (1," & JobID & ",0,1,1)")
    End Sub

    Private Shared Function Count(ByVal Table As String) As Integer
        ' All rows are fetched and counted on the client side.
        Return clsGlobals.Dbo.GetTab("Select * from " & Table, "N").Rows.Count
    End Function

    Private Shared Function Column(ByVal Grid As DataGridView, ByVal Name As String) As String()
        ' The grid's blank new-row line is skipped, so only the shown data rows are returned.
        Return Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(Name).Value)).ToArray
    End Function

    ' The grid keeps the last sort of the tab between tests, so row sets are compared in name order.
    Private Shared Function Shown(ByVal Grid As DataGridView, ByVal Name As String) As String()
        Return Column(Grid, Name).OrderBy(Function(x) x).ToArray
    End Function

    <Fact>
    Public Sub AddingACustomerStoresItsRowAndShowsItInTheCustomersGrid()
        Using Db As New ProgramDb
            ShowAllList()
            ' The "(new)" entry itself is refused.
            Dim F As New formCustomerAddEdit
            F.Setup() : F.ShowItem = 0
            ' Saving the untouched "(new)" entry is refused, and nothing is written.
            Assert.False(F.AskSave(False))
            Assert.Contains(Db.Boxes.Shown, Function(b) b.StartsWith("Customer Not Saved.: Customer cannot be Saved: "))
            Assert.Equal(0, Count("WS_Customers"))
            ' An apostrophe is accepted in a customer name, unlike in a company code.
            Dim C = AddCustomer("Joe's Diner", "HS", "Reading")
            Dim Row = clsGlobals.Dbo.GetTab("Select * from WS_Customers where Customer_ID=" & C.ItemID, "C").Rows(0)
            Assert.Equal("Joe's Diner", Row("CustomerName"))
            Assert.Equal("Reading", Row("City"))
            ' A new customer's row is stored with DID 1.
            Assert.Equal(1, Row("DID"))
            Assert.Equal({"Joe's Diner"}, Column(clsGlobals.frmAll2.DGCustomers, "CustomerName"))
            Assert.Contains("Customer Added: Joe's Diner added.", Db.Boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub SavingAnEditedCustomerUpdatesItsRow()
        Using Db As New ProgramDb
            ShowAllList()
            Dim C = AddCustomer("Acme", "HS", "Reading")
            Dim F As New formCustomerAddEdit
            F.Setup() : F.ShowItem = C.ItemID
            ' With an existing customer shown, the save button reads "Save".
            Assert.Equal("Save", F.cmdSave.Text)
            F.txtCity.Text = "Allentown"
            Assert.True(F.AskSave(False))
            ' Only one customer exists, so the first row is the edited one.
            Assert.Equal("Allentown", clsGlobals.Dbo.GetTab("Select City from WS_Customers", "C").Rows(0)(0))
            Assert.Equal({"Allentown"}, Column(clsGlobals.frmAll2.DGCustomers, "City"))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingACustomerAsksThenRemovesIt_ButIsRefusedWhileItHasSites()
        Using Db As New ProgramDb
            ShowAllList()
            Dim Acme = AddCustomer("Acme", "HS", "Reading")
            Dim Zeta = AddCustomer("Zeta", "HS", "Reading")
            AddSite("Zeta", "North", "A", "Gym")
            Dim F As New formCustomerAddEdit
            F.Setup()
            ' Zeta has a site, so the delete is refused with a message. Nothing is removed.
            F.ShowItem = Zeta.ItemID : F.ChkDelete()
            Assert.Contains(": The Customer: Zeta has 1 Site(s).  You must first delete the Sites.", Db.Boxes.Shown)
            F.ShowItem = Acme.ItemID : F.ChkDelete()
            ' For Acme the question is shown, and, as the asserts below need, the delete goes
            ' ahead.
            Assert.Contains("Delete Customer?: Delete Customer: Acme?", Db.Boxes.Shown)
            Assert.Equal({"Zeta"}, clsGlobals.Dbo.GetTab("Select CustomerName from WS_Customers", "C").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray)
            Assert.Equal({"Zeta"}, Column(clsGlobals.frmAll2.DGCustomers, "CustomerName"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAllDisplayedCustomersRemovesTheShownOnesWithoutSites()
        Using Db As New ProgramDb
            ShowAllList()
            AddCustomer("Acme", "HS", "Reading") : AddCustomer("Baker", "MS", "Allentown") : AddCustomer("Zeta", "HS", "Allentown")
            AddSite("Zeta", "North", "A", "Gym")
            ' The city selector leaves Baker and Zeta shown.
            clsGlobals.frmAll2.cmbCityCustomer.SelectedItem = "Allentown"
            ' Only shown customers without sites are deleted: Baker goes, and Zeta stays because
            ' it has a site. Acme was not shown, so two rows remain.
            clsGlobals.frmAll2.btnDeleteCustomersAllDisplayed.PerformClick()
            Assert.Contains("Customers Deleted.: 1 Customers Deleted.", Db.Boxes.Shown)
            Assert.Equal(2, Count("WS_Customers"))
            Assert.Equal({"Zeta"}, Column(clsGlobals.frmAll2.DGCustomers, "CustomerName"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAllCustomersAlsoRemovesSitesJobsAndAssignments()
        Using Db As New ProgramDb
            ShowAllList()
            AddCustomer("Acme", "HS", "Reading")
            AddJob(AddSite("Acme", "North", "A", "Gym"))
            ' The confirmation names the cascade, and every linked table is emptied.
            clsGlobals.frmAll2.btnDeleteCustomersAll.PerformClick()
            Assert.Contains("Delete Confirm.: Delete all Customers (and all Sites, Jobs, and Assignments)?", Db.Boxes.Shown)
            For Each T In {"WS_Customers", "WS_Sites", "WS_Jobs", "WS_Assignments"}
                Assert.Equal(0, Count(T))
            Next
            ' The Sites grid is refreshed as well, so it shows no rows.
            Assert.Empty(Column(clsGlobals.frmAll2.DGSites, "SiteName"))
        End Using
    End Sub

    <Fact>
    Public Sub AddingASiteStoresItUnderItsCustomer_AndOneWithoutACustomerIsRefused()
        Using Db As New ProgramDb
            ShowAllList()
            Dim C = AddCustomer("Acme", "HS", "Reading")
            Dim F As New formSiteAddEdit
            F.Setup() : F.ShowItem = 0
            F.txtSiteName.Text = "North"
            ' A site with a name but no customer is refused, and nothing is written.
            Assert.False(F.AskSave(False))
            Assert.Contains("Site Not Saved.: Site cannot be Saved: " & vbCrLf & "Customer is not assigned yet.", Db.Boxes.Shown)
            Dim S = AddSite("Acme", "North", "A", "Gym")
            ' Single also shows that the refused attempt left no row behind.
            Dim Row = clsGlobals.Dbo.GetTab("Select * from WS_Sites", "S").Rows.Cast(Of DataRow).Single
            Assert.Equal(C.ItemID, Row("Customer_ID"))
            Assert.Equal("North", Row("SiteName"))
            Assert.Equal("Gym", Row("SiteType"))
            Assert.Equal({"Acme"}, Column(clsGlobals.frmAll2.DGSites, "CustomerName"))
        End Using
    End Sub

    <Fact>
    Public Sub ANewSiteFromTheViewMenuIsRefusedWithoutACustomer()
        Using Db As New ProgramDb
            ShowAllList()
            AddCustomer("Acme", "HS", "Reading")
            ' The menu handler opens the site form. The timer, ticking while that form is up,
            ' fills in a name, tries to save with no customer picked, and closes the form.
            Using Tm As New System.Windows.Forms.Timer With {.Interval = 300}
                AddHandler Tm.Tick, Sub()
                                        Tm.Stop()
                                        clsGlobals.frmSite.txtSiteName.Text = "West Wing"
                                        clsGlobals.frmSite.cmdSave.PerformClick()
                                        clsGlobals.frmSite.cmdClose.PerformClick()
                                    End Sub
                Tm.Start()
                ProgramDb.Raise(clsGlobals.frmMain, "mnuSitesForm_Click")
            End Using
            Assert.Contains("Site Not Saved.: Site cannot be Saved: " & vbCrLf & "Customer is not assigned yet.", Db.Boxes.Shown)
            Assert.Equal(0, Count("WS_Sites"))
        End Using
    End Sub

    <Fact>
    Public Sub CustomerSitesFormIsRefusedWhileNoCustomerExists()
        Using Db As New ProgramDb
            ' With no customers, the site form is refused with a message before it opens.
            Call New clsSite().Show(0)
            Assert.Contains("No Customers Exist: No possible Customer Sites exist because no Customers are currently defined.", Db.Boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub SavingAnEditedSiteUpdatesItsRow()
        Using Db As New ProgramDb
            ShowAllList()
            AddCustomer("Acme", "HS", "Reading") : AddCustomer("Zeta", "HS", "Reading")
            Dim S = AddSite("Acme", "North", "A", "Gym")
            Dim F As New formSiteAddEdit
            F.Setup() : F.ShowItem = S.ItemID
            ' The edit moves the site to Zeta and sets a zip code. The saved message uses the new
            ' customer's name.
            F.cmbCustomer.SelectedItem = "Zeta" : F.txtZip.Text = "18101"
            F.AskSave(False)
            Assert.Contains("Site Saved: Zeta North saved.", Db.Boxes.Shown)
            Dim Row = clsGlobals.Dbo.GetTab("Select * from WS_Sites", "S").Rows(0)
            Assert.Equal("18101", Row("Zip"))
            Assert.Equal({"Zeta"}, Column(clsGlobals.frmAll2.DGSites, "CustomerName"))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingASiteWithJobsWarnsThenRemovesItsJobsAndAssignments()
        Using Db As New ProgramDb
            ShowAllList()
            AddCustomer("Acme", "HS", "Reading")
            Dim North = AddSite("Acme", "North", "A", "Gym")
            AddSite("Acme", "South", "B", "Gym")
            AddJob(North)
            Dim F As New formSiteAddEdit
            ' North has one job, so the delete warns and names the job count.
            F.Setup() : F.ShowItem = North.ItemID
            F.ChkDelete()
            Assert.Contains("Delete Acme North?: Acme North is currently assigned to 1 Job(s)." & vbCrLf & "Do you still want to delete the Site (and its Jobs)?", Db.Boxes.Shown)
            ' The job and its assignment go with the site. South, which had none, stays.
            Assert.Equal(0, Count("WS_Jobs"))
            Assert.Equal(0, Count("WS_Assignments"))
            Assert.Equal({"South"}, Column(clsGlobals.frmAll2.DGSites, "SiteName"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAllDisplayedSitesAndDeleteAllSites()
        Using Db As New ProgramDb
            ShowAllList(True)
            AddCustomer("Acme", "HS", "Reading")
            AddSite("Acme", "North", "A", "Gym") : AddSite("Acme", "South", "B", "Gym")
            AddJob(AddSite("Acme", "West", "A", "Field"))
            With clsGlobals.frmAll2
                ' The class selector shows only South, so deleting all displayed sites removes
                ' just that one.
                .cmbClassSites.SelectedItem = "B"
                .btnDeleteSitesAllDisplayed.PerformClick()
                Assert.Contains("Sites Deleted.: 1 Sites Deleted.", Db.Boxes.Shown)
                Assert.Equal({"North", "West"}, Shown(.DGSites, "SiteName"))
                ' Delete All removes every site, including West with its job, and the jobs go too.
                ' The customer is kept.
                .btnDeleteSitesAll.PerformClick()
                Assert.Contains("Sites Deleted.: All Sites Deleted.", Db.Boxes.Shown)
                Assert.Empty(Column(.DGSites, "SiteName"))
            End With
            Assert.Equal(0, Count("WS_Sites"))
            Assert.Equal(0, Count("WS_Jobs"))
            Assert.Equal(1, Count("WS_Customers"))
        End Using
    End Sub

    <Fact>
    Public Sub CustomerSelectorsAndSortShowTheRowsTheySelect()
        Using Db As New ProgramDb
            ShowAllList()
            AddCustomer("Acme", "HS", "Reading") : AddCustomer("Baker", "MS", "Allentown") : AddCustomer("Zeta", "HS", "Allentown")
            With clsGlobals.frmAll2
                .cmbCityCustomer.SelectedItem = "Allentown"
                Assert.Equal({"Baker", "Zeta"}, Shown(.DGCustomers, "CustomerName"))
                ' The type selector narrows the city selection from Baker and Zeta to Zeta alone.
                .cmbCustomerType.SelectedItem = "HS"
                Assert.Equal({"Zeta"}, Column(.DGCustomers, "CustomerName"))
                ' Two header clicks sort the name column first ascending, then descending.
                HeaderClick(.DGCustomers, "CustomerName") : HeaderClick(.DGCustomers, "CustomerName")
                .btnShowAllSch.PerformClick()
                ' Show All clears the selectors but keeps the descending sort, giving Zeta, Baker,
                ' Acme.
                Assert.Equal({"Zeta", "Baker", "Acme"}, Column(.DGCustomers, "CustomerName"))
            End With
        End Using
    End Sub

    <Fact>
    Public Sub SiteSelectorsAndSortShowTheRowsTheySelect()
        Using Db As New ProgramDb
            ShowAllList(True)
            AddCustomer("Acme", "HS", "Reading") : AddCustomer("Zeta", "HS", "Reading")
            AddSite("Zeta", "East", "C", "Gym") : AddSite("Acme", "West", "C", "Field") : AddSite("Acme", "North", "B", "Gym")
            With clsGlobals.frmAll2
                Assert.Equal({"East", "North", "West"}, Shown(.DGSites, "SiteName"))
                .cmbClassSites.SelectedItem = "C"
                Assert.Equal({"East", "West"}, Shown(.DGSites, "SiteName"))
                .cmbSiteType.SelectedItem = "Gym"
                Assert.Equal({"East"}, Column(.DGSites, "SiteName"))
                .btnShowAllSites.PerformClick()
                .cmbCustomerSites.SelectedItem = "Acme"
                Assert.Equal({"North", "West"}, Shown(.DGSites, "SiteName"))
                .cmbSiteName.SelectedItem = "West"
                ' The customer and name selectors combine: Acme's sites are North and West, and
                ' the name leaves only West.
                Assert.Equal({"West"}, Column(.DGSites, "SiteName"))
                ' A sorted column is kept by the next load, which sends its ORDER BY once.
                HeaderClick(.DGSites, "SiteName")
                .btnShowAllSites.PerformClick()
                ' After one header click the sort is ascending, and Show All keeps it, so the
                ' order is East, North, West without re-sorting.
                Assert.Equal({"East", "North", "West"}, Column(.DGSites, "SiteName"))
            End With
            ' No message mentioning "Problem" came up during these loads.
            Assert.DoesNotContain(Db.Boxes.Shown, Function(b) b.Contains("Problem"))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheCustomerFormGivesTheOtherWindowsBack()
        Using Db As New ProgramDb
            ShowAllList()
            Using Tm As New System.Windows.Forms.Timer With {.Interval = 300}
                AddHandler Tm.Tick, Sub()
                                        Tm.Stop()
                                        ' The form that Show opens below is closed through
                                        ' frmSch's close button while it is up.
                                        clsGlobals.frmSch.cmdClose.PerformClick()
                                    End Sub
                Tm.Start()
                Call New clsCustomer().Show(0)
            End Using
            ' After the form closes, the All List form must be enabled again.
            Assert.True(clsGlobals.frmAll2.Enabled)
        End Using
    End Sub

    ' A left click on a column header: the grid sorts itself, then raises ColumnHeaderMouseClick.
    Private Shared Sub HeaderClick(ByVal Grid As DataGridView, ByVal Name As String)
        Dim Col = Grid.Columns(Name)
        ' OnColumnHeaderMouseClick is not public, so it is found and called through reflection.
        Dim M = GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Row index -1 marks the header, and the event is a single left-button click.
        M.Invoke(Grid, {New DataGridViewCellMouseEventArgs(Col.Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
    End Sub
End Class
