' Runs the tab pages of a quick-entry form where up to NSlots rows of paired combo boxes let the
' user enter several team members, sites, jobs or job assignments at once. Selecting a tab mirrors
' the choice on frmAll2, gathers that page's numbered controls into arrays indexed 1 to 10 and
' refills their lists. Jobs flow from LoadJobCntrls, which resets the Jobs array, through
' GameStorePage and QAddGame, which copy each slot into Jobs, to btnGamesAdd, which writes them.
' Assignments follow the same order: SetupAsssPage shows Asss, AssStorePage reads the combos back
' into it, and btnAsssAdd writes it. The store methods depend on the control arrays and object
' arrays already being filled by the earlier steps.
Partial Public Class formQuickAdd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Site slot reused by LoadJobCntrls, LoadJobSites and QAddGame as their loop and lookup
    ''' variable, so after any of them it holds whatever site was touched last.
    ''' </summary>
    Public Si As clsSite

    Friend WithEvents AsssTab As System.Windows.Forms.TabPage
    Friend WithEvents SitesTab As System.Windows.Forms.TabPage
    Friend WithEvents lblNumber1 As System.Windows.Forms.Label

    Private Sub TC_Selected(ByVal sender As Object, ByVal ee As System.Windows.Forms.TabControlEventArgs) _
    Handles TC.Selected
        Dim EE_de As System.Collections.DictionaryEntry, n As Integer, C_de As System.Collections.DictionaryEntry, CC() As clsCustomer
        Dim myCustomers As List(Of clsCustomer)

        ' The wait cursor goes back to the default only inside the SelectedIndex check below.
        Cursor = Cursors.WaitCursor
        If TC.SelectedIndex >= 0 Then
            ' Keeps frmAll2 on the same tab index as this form and refreshes it, then Show brings
            ' this form back to the front.
            frmAll2.TC.SelectTab(TC.SelectedIndex)
            frmMain.RefreshFrmAll2(False)
            Show()
            If TC.SelectedTab.Name = TmemsTab.Name Then
                'setup control arrays
                cmbTMEmps(1) = cmbTMEmp1
                ' Slots 1 to 10 are wired here, and the loops below run to NSlots, so they rely on
                ' NSlots not going past 10.
                cmbTMEmps(2) = cmbTMEmp2
                cmbTMEmps(3) = cmbTMEmp3
                cmbTMEmps(4) = cmbTMEmp4
                cmbTMEmps(5) = cmbTMEmp5
                cmbTMEmps(6) = cmbTMEmp6
                cmbTMEmps(7) = cmbTMEmp7
                cmbTMEmps(8) = cmbTMEmp8
                cmbTMEmps(9) = cmbTMEmp9
                cmbTMEmps(10) = cmbTMEmp10

                cmbTMTeams(1) = cmbTMTeam1
                cmbTMTeams(2) = cmbTMTeam2
                cmbTMTeams(3) = cmbTMTeam3
                cmbTMTeams(4) = cmbTMTeam4
                cmbTMTeams(5) = cmbTMTeam5
                cmbTMTeams(6) = cmbTMTeam6
                cmbTMTeams(7) = cmbTMTeam7
                cmbTMTeams(8) = cmbTMTeam8
                cmbTMTeams(9) = cmbTMTeam9
                cmbTMTeams(10) = cmbTMTeam10

                For i = 1 To NSlots
                    ' Lists are cleared first because the tab can be selected again, and reloading
                    ' without clearing would append a second copy.
                    cmbTMEmps(i).Items.Clear()
                    cmbTMTeams(i).Items.Clear()
                Next

                'setup i-th entries (if any) - add as items (only 1 member!)
                For i = 1 To NSlots
                    ' Every slot gets the same full employee list; items with ID of 0 or less are
                    ' shown as a blank so the list still holds one entry per dictionary item.
                    For Each EE_de In XEmployees.oItems
                        E = EE_de.Value
                        If E.ID > 0 Then
                            cmbTMEmps(i).Items.Add(E.TextA)
                        Else
                            cmbTMEmps(i).Items.Add(" ")
                        End If
                    Next
                    ' Teams are loaded the same way, with a blank for any team whose ID is not
                    ' positive.
                    For Each T_de As System.Collections.DictionaryEntry In XTeams.oItems
                        T = T_de.Value
                        If T.ID > 0 Then
                            cmbTMTeams(i).Items.Add(T.TextA)
                        Else
                            cmbTMTeams(i).Items.Add(" ")
                        End If
                    Next
                Next
            ElseIf TC.SelectedTab.Name = SitesTab.Name Then
                ' Only customers with a positive ID are listed for sites, in sorted order.
                cmbSitesCust.Items.Clear()

                'get sorted Customers
                myCustomers = New List(Of clsCustomer)
                For Each C_de In XCustomers.oItems
                    C = C_de.Value
                    myCustomers.Add(C)
                Next
                ' List.Sort uses the default comparer for clsCustomer, so the order is whatever
                ' that class's comparison defines.
                myCustomers.Sort()

                'load to combo
                For i = 0 To myCustomers.Count - 1
                    C = myCustomers(i)
                    If C.ID > 0 Then
                        cmbSitesCust.Items.Add(C.TextA)
                    End If
                Next
                ' Selects the first customer with ID > 0, if there is one.
                If cmbSitesCust.Items.Count > 0 Then cmbSitesCust.SelectedIndex = 0

            ElseIf TC.SelectedTab.Name = JobsTab.Name Then
                'clear dds
                cmbJobsCust.Items.Clear()
                ' "All" is added before the customers so that index 0 means no customer filter;
                ' LoadJobCntrls tests for this text.
                cmbJobsCust.Items.Add("All")

                'get sorted Customers
                myCustomers = New List(Of clsCustomer)
                For Each C_de In XCustomers.oItems
                    C = C_de.Value
                    myCustomers.Add(C)
                Next
                myCustomers.Sort()

                'load to combo
                For i = 0 To myCustomers.Count - 1
                    C = myCustomers(i)
                    If C.ID > 0 Then
                        cmbJobsCust.Items.Add(C.TextA)
                    End If
                Next
                ' Index 0 is always "All" here, so the jobs page opens unfiltered.
                cmbJobsCust.SelectedIndex = 0

                'load sites combo
                cmbSiteName.Items.Clear()
                cmbSiteName.Items.Add("All")
                ' The site filter lists "All" followed by every entry of AvlSites in array order,
                ' with no sorting.
                For i = 0 To AvlSites.Length - 1
                    cmbSiteName.Items.Add(AvlSites(i))
                Next
                cmbSiteName.SelectedIndex = 0

                ' Rebuilds the ten job rows after the filters are reset, so switching back to this
                ' tab clears any entries that were not yet saved.
                LoadJobCntrls()

            ElseIf TC.SelectedTab.Name = AsssTab.Name Then
                'setup control arrays
                cmbAsssEmps(1) = cmbAsssEmp1
                cmbAsssEmps(2) = cmbAsssEmp2
                cmbAsssEmps(3) = cmbAsssEmp3
                cmbAsssEmps(4) = cmbAsssEmp4
                cmbAsssEmps(5) = cmbAsssEmp5
                cmbAsssEmps(6) = cmbAsssEmp6
                cmbAsssEmps(7) = cmbAsssEmp7
                cmbAsssEmps(8) = cmbAsssEmp8
                cmbAsssEmps(9) = cmbAsssEmp9
                cmbAsssEmps(10) = cmbAsssEmp10

                ' The job combos take the Job label's odd numbering cmbAssJob1 to cmbAssJob10 and
                ' are stored in cmbAsssJobs.
                cmbAsssJobs(1) = cmbAssJob1
                cmbAsssJobs(2) = cmbAssJob2
                cmbAsssJobs(3) = cmbAssJob3
                cmbAsssJobs(4) = cmbAssJob4
                cmbAsssJobs(5) = cmbAssJob5
                cmbAsssJobs(6) = cmbAssJob6
                cmbAsssJobs(7) = cmbAssJob7
                cmbAsssJobs(8) = cmbAssJob8
                cmbAsssJobs(9) = cmbAssJob9
                cmbAsssJobs(10) = cmbAssJob10

                For i = 1 To NSlots
                    cmbAsssEmps(i).Items.Clear()
                    cmbAsssJobs(i).Items.Clear()
                Next

                For i = 1 To NSlots
                    'add members (normally 1 member only!)
                    For Each EE_de In XEmployees.oItems
                        E = EE_de.Value
                        If E.ID > 0 Then
                            cmbAsssEmps(i).Items.Add(E.TextA)
                        Else
                            cmbAsssEmps(i).Items.Add(" ")
                        End If
                    Next
                    For Each J_de As System.Collections.DictionaryEntry In XJobs.oItems
                        G = J_de.Value
                        If G.ID > 0 Then
                            cmbAsssJobs(i).Items.Add(G.TextA)
                        Else
                            cmbAsssJobs(i).Items.Add(" ")
                        End If
                    Next
                Next
            End If
            Cursor = Cursors.Default
        End If

    End Sub

    Private Sub btnGamesClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGamesClear.Click
        ' Clearing just rebuilds the rows, which also replaces every Jobs entry with a new object.
        LoadJobCntrls()
    End Sub

    ''' <summary>
    ''' Fills the job rows from the customer filter, resets every time picker to the preferred job
    ''' time, and replaces Jobs(1 to NSlots) with empty jobs that QAddGame fills in later.
    ''' </summary>
    Public Sub LoadJobCntrls()
        Dim J As Integer, I As Integer
        Dim myCustomers As List(Of clsCustomer)
        Dim mySites As List(Of clsSite)
        Dim C_de As DictionaryEntry, S_de As DictionaryEntry
        Dim n As Integer

        ' setup control arrays
        cmbJobsCusts(1) = cmbCust1
        cmbJobsCusts(2) = cmbCust2
        cmbJobsCusts(3) = cmbCust3
        cmbJobsCusts(4) = cmbCust4
        cmbJobsCusts(5) = cmbCust5
        cmbJobsCusts(6) = cmbCust6
        cmbJobsCusts(7) = cmbCust7
        cmbJobsCusts(8) = cmbCust8
        cmbJobsCusts(9) = cmbCust9
        cmbJobsCusts(10) = cmbCust10

        cmbJobsCSs(1) = cmbCustSite1
        cmbJobsCSs(2) = cmbCustSite2
        cmbJobsCSs(3) = cmbCustSite3
        cmbJobsCSs(4) = cmbCustSite4
        cmbJobsCSs(5) = cmbCustSite5
        cmbJobsCSs(6) = cmbCustSite6
        cmbJobsCSs(7) = cmbCustSite7
        cmbJobsCSs(8) = cmbCustSite8
        cmbJobsCSs(9) = cmbCustSite9
        cmbJobsCSs(10) = cmbCustSite10

        For J = 1 To NSlots
            cmbJobsCusts(J).Items.Clear()
        Next

        'get sorted Customers
        myCustomers = New List(Of clsCustomer)
        For Each C_de In XCustomers.oItems
            C = C_de.Value
            myCustomers.Add(C)
        Next
        myCustomers.Sort()

        'load Customers to combo (All of them, in case user wants to change Cust)
        For i = 0 To myCustomers.Count - 1
            C = myCustomers(i)
            ' With "All" chosen, each slot lists every customer with a positive ID; with a named
            ' customer chosen, each slot lists only that one, so the user cannot pick another.
            If C.ID > 0 And (cmbJobsCust.Text = "All" Or cmbJobsCust.Text = C.TextA) Then
                For J = 1 To NSlots
                    cmbJobsCusts(J).Items.Add(C.TextA)
                Next
            End If
        Next

        'get sorted Sites
        mySites = New List(Of clsSite)
        For Each S_de In XSites.oItems
            Si = S_de.Value
            mySites.Add(Si)
        Next
        mySites.Sort()

        'load Customer Sites to combo (All of them, in case user wants to change Cust)
        For J = 1 To NSlots
            cmbJobsCSs(J).Items.Clear()
            cmbJobsCSs(J).Items.Add(" ")
            cmbJobsCSs(J).SelectedIndex = 0
        Next
        For i = 0 To mySites.Count - 1
            Si = mySites(i)
            ' Sites are matched to the filter by customer name text rather than ID, and every slot
            ' gets the same list.
            If Si.ID > 0 And Si.CustomerName = cmbJobsCust.Text Then
                For J = 1 To NSlots
                    cmbJobsCSs(J).Items.Add(Si.SiteName)
                Next
            End If
        Next

        'standardize times
        dtpGameTime1.Text = CDate(DBPrefs.strJobTime).ToString(dtpGameTime1.CustomFormat)
        dtpGameTime2.Text = CDate(DBPrefs.strJobTime).ToString(dtpGameTime2.CustomFormat)
        dtpGameTime3.Text = CDate(DBPrefs.strJobTime).ToString(dtpGameTime3.CustomFormat)
        dtpGameTime4.Text = CDate(DBPrefs.strJobTime).ToString(dtpGameTime4.CustomFormat)
        dtpGameTime5.Text = CDate(DBPrefs.strJobTime).ToString(dtpGameTime5.CustomFormat)
        dtpGameTime6.Text = CDate(DBPrefs.strJobTime).ToString(dtpGameTime6.CustomFormat)
        dtpGameTime7.Text = CDate(DBPrefs.strJobTime).ToString(dtpGameTime7.CustomFormat)
        dtpGameTime8.Text = CDate(DBPrefs.strJobTime).ToString(dtpGameTime8.CustomFormat)
        dtpGameTime9.Text = CDate(DBPrefs.strJobTime).ToString(dtpGameTime9.CustomFormat)
        dtpGameTime10.Text = CDate(DBPrefs.strJobTime).ToString(dtpGameTime10.CustomFormat)

        'instantiate
        For J = 1 To NSlots
            ' New job objects drop any values stored by an earlier QAddGame, which writes into
            ' these entries in place.
            Jobs(J) = New clsJob
        Next
    End Sub

    ''' <summary>
    ''' Refills one site box with a selected blank entry followed by the sorted sites with a
    ''' positive ID whose CustomerID matches the ID of C after C is looked up by the customer box
    ''' text.
    ''' </summary>
    Public Sub LoadJobSites(ByVal cmbGS As ComboBox, ByVal cmbCust As ComboBox)

        'clear dd
        cmbGS.Items.Clear()
        cmbGS.Items.Add(" ")
        cmbGS.SelectedIndex = 0

        'get sorted Sites
        Dim mySites As New List(Of clsSite), S_de As DictionaryEntry
        For Each S_de In XSites.oItems
            Si = S_de.Value
            mySites.Add(Si)
        Next
        mySites.Sort()

        ' The lookup takes place before the loop, so the loop compares every site against a single
        ' customer ID.
        XCustomers.FindItemWithText(cmbCust.Text, C)
        For i = 0 To mySites.Count - 1
            Si = mySites(i)

            'load Sites to combo (All of them, in case user wants to change Cust)
            If Si.ID > 0 And Si.CustomerID = C.ID Then
                cmbGS.Items.Add(Si.SiteName)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies every slot into Jobs, then saves each slot that has customer text, skipping slots
    ''' with no site and jobs whose title is already in the database, and reports how many were
    ''' added.
    ''' </summary>
    Private Sub btnGamesAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGamesAdd.Click
        Dim N As Integer

        'show 1st few Jobs
        GameStorePage()

        'add the Jobs to DB
        For I = 1 To NSlots
            G = Jobs(I)
            ' The title is the start value followed by the site, and the duplicate check below
            ' uses it, so two jobs at the same site with the same start count as one.
            G.JobTitle = G.JobStartDate & " " & G.CustomerSite
            If G IsNot Nothing And cmbJobsCusts(I).Text.Length > 0 Then
                If G.Site_ID = 0 Then
                    MessageBox.Show(G.TextA & " has no Customer Site selected.")
                Else
                    If G.ExistsInDBText(G.JobTitle, False) Then
                        MessageBox.Show(G.TextA & " is already in the database.")
                    Else
                        If G.AddtoDB(False, True) Then
                            ' Variable names are not case-sensitive, so n is the N declared above
                            ' and counts only successful adds.
                            n = n + 1
                        End If
                    End If
                End If
            End If
        Next

        'refresh afterwards
        frmAll2.TC.SelectedTab = frmAll2.JobsTab
        frmMain.RefreshFrmAll2(False)
        Show()
        MessageBox.Show(n.ToString & " Jobs added to database.")
    End Sub


    ''' <summary>
    ''' Slots are passed one at a time by their numbered controls, in order 1 to 10.
    ''' </summary>
    Public Sub GameStorePage()
        'to save entries we do different things on each TC page
        QAddGame(1, cmbCust1.Text, dtpGameDate1, dtpGameTime1, cmbCustSite1.Text)
        QAddGame(2, cmbCust2.Text, dtpGameDate2, dtpGameTime2, cmbCustSite2.Text)
        QAddGame(3, cmbCust3.Text, dtpGameDate3, dtpGameTime3, cmbCustSite3.Text)
        QAddGame(4, cmbCust4.Text, dtpGameDate4, dtpGameTime4, cmbCustSite4.Text)
        QAddGame(5, cmbCust5.Text, dtpGameDate5, dtpGameTime5, cmbCustSite5.Text)
        QAddGame(6, cmbCust6.Text, dtpGameDate6, dtpGameTime6, cmbCustSite6.Text)
        QAddGame(7, cmbCust7.Text, dtpGameDate7, dtpGameTime7, cmbCustSite7.Text)
        QAddGame(8, cmbCust8.Text, dtpGameDate8, dtpGameTime8, cmbCustSite8.Text)
        QAddGame(9, cmbCust9.Text, dtpGameDate9, dtpGameTime9, cmbCustSite9.Text)
        QAddGame(10, cmbCust10.Text, dtpGameDate10, dtpGameTime10, cmbCustSite10.Text)
    End Sub

    ''' <summary>
    ''' Writes one slot's site and start/end values into the existing Jobs(N); Jobs(N) must already
    ''' be created by LoadJobCntrls.
    ''' </summary>
    Public Sub QAddGame(ByVal N As Integer, ByVal Cust As String, _
                            ByVal GDate As DateTimePicker, _
                            ByVal GTime As DateTimePicker, ByVal SiteName As String)

        Dim I As Integer = N

        'only add games for the number of slots called for
        If Cust.Length = 0 Then Exit Sub

        'KEY TO TIE JOBS TO TMEMS/ASSIGNMENTS IS SITE + QADD # (so do this here)
        G = Jobs(I)
        ' The site is found by the text "customer site", for example customer "Acme" and site
        ' "North" look up "Acme North".
        XSites.FindItemWithText(Cust + " " + SiteName, Si)
        G.Site_ID = Si.ID
        ' The date picker supplies the day and the time picker supplies only its time of day; a
        ' time picker at 14:30 gives a 14:30 span that is added to midnight of the chosen day.
        G.JobStartDate = GDate.Value.Date + (GTime.Value - GTime.Value.Date)
        ' The end follows this start, as clsJob's constructor sets it from its own default start.
        G.JobEndDate = DBPrefs.GetDefJobEndDate(G.JobStartDate)
    End Sub
    'NOTE: Each Asst refers to a Job ID and a Roster ID, for that Job
    'The Job - Asst combo can only occur once in the Whole XAsssList (Ick)
    'the combo should just be added to the list and remain until
    'Jobs are cleared or Employees are cleared from Job


    Public Sub SetupAsssPage()
        Dim N As Integer = 0

        For I = 1 To NSlots
            'instantiate
            If Asss(I) Is Nothing Then
                Asss(I) = New clsAss
            End If

            QAssSetup(N + I, CType(Choose(I, lblNumber1, lblNumber2, lblNumber3, lblNumber4, lblNumber5, lblNumber6, lblNumber7, lblNumber8, lblNumber9, lblNumber10), Label), cmbAsssJobs(I), cmbAsssEmps(I))
        Next
    End Sub


    ''' <summary>
    ''' Shows the slot number on the label and puts the job and employee text in the two boxes, or a
    ''' blank when the ID is 0.
    ''' </summary>
    Public Sub QAssSetup(ByVal I As Integer, _
                        ByVal lbl As Label, _
                        ByRef cmbJob As ComboBox, _
                        ByRef cmbEmp As ComboBox)
        lbl.Text = I.ToString

        'load Job and Emp
        A = Asss(I)
        If A.Job_ID = 0 Then
            cmbJob.Text = " "
        Else
            ' The job and employee are loaded from the database by ID only so their text can be
            ' shown.
            G.GetFromDB(A.Job_ID)
            cmbJob.Text = G.TextA
        End If
        If A.Employee_ID = 0 Then
            cmbEmp.Text = " "
        Else
            E.GetFromDB(A.Employee_ID)
            cmbEmp.Text = E.TextA
        End If
    End Sub

    ''' <summary>
    ''' Reads every slot's combo text back into Asss before anything is saved.
    ''' </summary>
    Public Sub AssStorePage()
        'to save selections we do different things on each TC page
        For I = 1 To NSlots
            QAddAsss(I, cmbAsssJobs(I).Text, cmbAsssEmps(I).Text)
        Next
    End Sub
    ''' <summary>
    ''' Turns the selected job and employee text back into IDs by looking each one up by its text,
    ''' and stores those IDs on Asss(N).
    ''' </summary>
    Public Sub QAddAsss(ByVal N As Integer, _
                         ByVal strJob As String, _
                         ByVal strEmp As String)
        Dim I As Integer = N
        A = Asss(I)

        XEmployees.FindItemWithText(strEmp, E)
        XJobs.FindItemWithText(strJob, G)
        A.Job_ID = G.ID
        'should only be 1 Emp!!
        'the loop is defunct and just saves the only selection
        A.Employee_ID = E.ID
    End Sub
    Private Sub btnAsssClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsssClear.Click

        ' Nothing is reset unless the user answers Yes.
        If MessageBox.Show("Clear all displayed Job Assignments?", _
                            "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            'redim
            ReDim Asss(NSlots)
            'reset _De pointers
            For I = 1 To NSlots
                Asss(I) = New clsAss
            Next

            SetupAsssPage()
        End If
    End Sub

    ''' <summary>
    ''' Saves every slot that has both a job and an employee, skipping assignments already in the
    ''' database, and reports how many were added.
    ''' </summary>
    Private Sub btnAsssAdd_Click(ByVal sender As System.Object, ByVal ee As System.EventArgs) Handles btnAsssAdd.Click
        ' Storing first makes Asss match what is on screen; the local A declared below hides any A
        ' outside this method.
        AssStorePage()
        Dim N As Integer
        Dim A As clsAss
        For I = 1 To NSlots
            A = Asss(I)
            If A IsNot Nothing Then
                ' A slot with either ID at 0, for example a blank combo, is skipped without a
                ' message.
                If A.Employee_ID > 0 And A.Job_ID > 0 Then
                    'need to get Job (TextA refers to JobTitle) to check if Asgnmt Exists
                    A.G = New clsJob
                    A.G.GetFromDB(A.Job_ID)
                    'check if Asgmnt already exists..
                    If A.ExistsInDBText(A.TextA, False) Then
                        MessageBox.Show("Job Assignment " & A.TextA & " is already in the database.")
                    Else
                        If A.AddtoDB(False, True) Then
                            ' N is incremented only when AddtoDB returns True.
                            N += 1
                        End If
                    End If
                End If
            End If
        Next

        'refresh afterwards
        frmAll2.TC.SelectedTab = frmAll2.AsssTab
        frmMain.RefreshFrmAll2(False)
        Show()
        MessageBox.Show(N.ToString & " Job Assignments added to database.")
    End Sub

    ''' <summary>
    ''' Clicking the employees tab turns its background light pink.
    ''' </summary>
    Private Sub RefsTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpsTab.Click
        EmpsTab.BackColor = Color.LightPink
    End Sub

End Class
