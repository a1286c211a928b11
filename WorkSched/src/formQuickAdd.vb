' Runs a tabbed quick-entry window where several employees, teams, team memberships, customers or
' sites are typed in rows and added to the database with one click. Each tab follows the same
' cycle: a Setup*Page method fills the row controls from its slot array, a *StorePage method
' copies the controls back into the slot objects through a per-row Q* helper, and the add or save
' handler walks the slots. That handler skips blank rows, reports rows that ExistsInDBText finds,
' and counts the rows that AddtoDB accepts. The helpers pass rows through the scratch references
' E, T, M, C and Si, so each call overwrites whatever the previous one left there. After saving,
' the handler switches frmAll2 to the matching tab and refreshes it.
Option Explicit On

Imports WSGlobals.clsGlobals
Imports WSCode.clsGlobals
Imports GenSubs.clsGlobals
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class formQuickAdd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Width and height of the tab control's display rectangle, which excludes the tab headers.
    ''' Setup refreshes them and uses them to centre the group boxes.
    ''' </summary>
    Dim IWidth As Integer
    Dim IHeight As Integer
    ''' <summary>
    ''' Skipped until Load has finished and set ILoaded to 1, so resize events raised while the form
    ''' is still being built do not run Setup a second time.
    ''' </summary>
    Private Sub AllList_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If ILoaded = 1 Then
            Setup()
        End If
    End Sub
    Private Sub AllList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Setup()
        HP.HelpNamespace = HelpFile

        ' Opens on the same kind of record that the main list form is showing, by matching that
        ' form's tab name in lower case.
        Dim strTab As String = frmAll2.TC.SelectedTab.Name.ToLower
        ' With at most one employee on file, the Employees tab is forced, whatever tab the list
        ' form shows.
        If XEmployees.oItems.Count <= 1 Then
            strTab = "empstab"
        End If

        Select Case strTab
            Case "empstab" : TC.SelectedTab = EmpsTab
            Case "teamstab" : TC.SelectedTab = TeamsTab
            Case "tmemstab" : TC.SelectedTab = TmemsTab
            Case "customerstab" : TC.SelectedTab = CustsTab
            Case "sitestab" : TC.SelectedTab = SitesTab
            Case "jobstab" : TC.SelectedTab = JobsTab
            Case "assstab" : TC.SelectedTab = AsssTab
        End Select

        ' Moves frmAll2 to the same tab by index. This assumes both tab controls list their pages
        ' in the same order.
        If TC.SelectedIndex >= 0 Then
            frmAll2.TC.SelectTab(TC.SelectedIndex)
            frmMain.RefreshFrmAll2(False)
            Show()
        End If
        ' Set last, so the Resize handler only starts calling Setup after the first full load.
        ILoaded = 1
    End Sub
    ''' <summary>
    ''' Lays out and colours the tabs and also puts a fresh object in every slot. Because this runs
    ''' on every resize, the text boxes, not the slots, hold any unsaved entries. The save handlers
    ''' copy the boxes back into the slots before reading them.
    ''' </summary>
    Sub Setup()
        Cursor = Cursors.WaitCursor
        TC.Width = Me.Width
        TC.Height = Me.ClientSize.Height
        IWidth = TC.DisplayRectangle.Width
        IHeight = TC.DisplayRectangle.Height

        ' Integer division centres each button group across the tab page.
        grpBtnRefs.Left = (IWidth - grpBtnRefs.Width) \ 2
        grpBtnTeams.Left = (IWidth - grpBtnTeams.Width) \ 2
        grpBtnTmems.Left = (IWidth - grpBtnTmems.Width) \ 2
        grpBtnSchClub.Left = (IWidth - grpBtnSchClub.Width) \ 2
        grpBtnSites.Left = (IWidth - grpBtnSites.Width) \ 2
        grpBtnGames.Left = (IWidth - grpBtnGames.Width) \ 2
        grpBtnAsss.Left = (IWidth - grpBtnAsss.Width) \ 2

        ' Places each button group 25 pixels above the bottom of the page. For example, with
        ' IHeight 500 and a group 40 high, Top becomes 435.
        grpBtnRefs.Top = (IHeight - (grpBtnRefs.Height + 25))
        grpBtnTeams.Top = (IHeight - (grpBtnTeams.Height + 25))
        grpBtnTmems.Top = (IHeight - (grpBtnTmems.Height + 25))
        grpBtnSchClub.Top = (IHeight - (grpBtnSchClub.Height + 25))
        grpBtnSites.Top = (IHeight - (grpBtnSites.Height + 25))
        grpBtnGames.Top = (IHeight - (grpBtnGames.Height + 25))
        grpBtnAsss.Top = (IHeight - (grpBtnAsss.Height + 25))

        PosCenter(gbAddRefs)
        PosCenter(gbAddOrgs)
        PosCenter(gbAddTeams)
        PosCenter(gbAddTmems)
        PosCenter(gbAddSites)
        PosCenter(gbAddGames)
        PosCenter(gbAddAsss)

        EmpsTab.BackColor = Color.FromArgb(255, 192, 192)
        TeamsTab.BackColor = Color.FromArgb(255, 224, 192)
        TmemsTab.BackColor = Color.FromArgb(255, 255, 192)
        CustsTab.BackColor = Color.FromArgb(192, 255, 192)
        SitesTab.BackColor = Color.FromArgb(192, 255, 255)
        JobsTab.BackColor = Color.FromArgb(192, 192, 255)
        AsssTab.BackColor = Color.FromArgb(255, 192, 255)

        ' Replaces every slot from 1 to NSlots. Index 0 is never filled or read by the loops in
        ' this form.
        For i = 1 To NSlots
            Emps(i) = New clsEmployee
            Teams(i) = New clsTeam
            Tmems(i) = New clsTmem
            Custs(i) = New clsCustomer
            Sites(i) = New clsSite
            Jobs(i) = New clsJob
            Asss(i) = New clsAss
        Next i

        ' Hides the Teams and Memberships pages when teams are switched off in the database
        ' preferences. Setup runs again on each resize, so the removal is repeated each time.
        If Not DBPrefs.bEnableTeams Then
            TC.TabPages.Remove(TeamsTab)
            TC.TabPages.Remove(TmemsTab)
        End If
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Centres a group box on both axes. CInt rounds halves to even: with IHeight 500 and a box 101
    ''' high, (500 - 101) / 2 = 199.5 gives Top 200.
    ''' </summary>
    Sub PosCenter(gb As GroupBox)
        gb.Top = CInt((IHeight - gb.Height) / 2)
        gb.Left = CInt((IWidth - gb.Width) / 2)
    End Sub
    ''' <summary>
    ''' Closing only hides the form and cancels the close, so the same instance can be shown again.
    ''' A real close happens only while gClosing is set or when the form was shown modally.
    ''' </summary>
    Private Sub AllList_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Hide()
        If Not gClosing And Not Modal Then e.Cancel = True
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim BS As Integer = 0
        txtFirstName1.Text = (BS + 1).ToString
        txtFirstName2.Text = (BS + 2).ToString
        txtFirstName3.Text = (BS + 3).ToString
        txtFirstName4.Text = (BS + 4).ToString
        txtFirstName5.Text = (BS + 5).ToString
        txtFirstName6.Text = (BS + 6).ToString
        txtFirstName7.Text = (BS + 7).ToString
        txtFirstName8.Text = (BS + 8).ToString
        txtFirstName9.Text = (BS + 9).ToString
        txtFirstName10.Text = (BS + 10).ToString
    End Sub
    ''' <summary>
    ''' Puts the numbers 1 to 10 into the ten organisation-name boxes, so every Customers row has a
    ''' non-empty name.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim BS As Integer = 0
        txtOrgName1.Text = (BS + 1).ToString
        txtOrgName2.Text = (BS + 2).ToString
        txtOrgName3.Text = (BS + 3).ToString
        txtOrgName4.Text = (BS + 4).ToString
        txtOrgName5.Text = (BS + 5).ToString
        txtOrgName6.Text = (BS + 6).ToString
        txtOrgName7.Text = (BS + 7).ToString
        txtOrgName8.Text = (BS + 8).ToString
        txtOrgName9.Text = (BS + 9).ToString
        txtOrgName10.Text = (BS + 10).ToString
    End Sub
    ''' <summary>
    ''' Makes sure every slot holds an object before reading it. Each row then shows its slot number
    ''' and the slot's stored values.
    ''' </summary>
    Sub SetupRefPage()
        Dim BS As Integer = 0
        For i = 1 To NSlots
            If Emps(i) Is Nothing Then Emps(i) = New clsEmployee
        Next i
        QRefSetup(BS + 1, lblNumber1, txtFirstName1, txtLastName1, txtEmail1)
        QRefSetup(BS + 2, lblNumber2, txtFirstName2, txtLastName2, txtEmail2)
        QRefSetup(BS + 3, lblNumber3, txtFirstName3, txtLastName3, txtEmail3)
        QRefSetup(BS + 4, lblNumber4, txtFirstName4, txtLastName4, txtEmail4)
        QRefSetup(BS + 5, lblNumber5, txtFirstName5, txtLastName5, txtEmail5)
        QRefSetup(BS + 6, lblNumber6, txtFirstName6, txtLastName6, txtEmail6)
        QRefSetup(BS + 7, lblNumber7, txtFirstName7, txtLastName7, txtEmail7)
        QRefSetup(BS + 8, lblNumber8, txtFirstName8, txtLastName8, txtEmail8)
        QRefSetup(BS + 9, lblNumber9, txtFirstName9, txtLastName9, txtEmail9)
        QRefSetup(BS + 10, lblNumber10, txtFirstName10, txtLastName10, txtEmail10)
    End Sub
    Sub QRefSetup(I As Integer, lbl As Label, tfn As TextBox, tln As TextBox, tem As TextBox)
        lbl.Text = I.ToString
        ' E becomes the slot's employee, and the boxes then show that employee's fields.
        E = Emps(I)
        tfn.Text = E.Firstname
        tln.Text = E.Lastname
        tem.Text = E.Email
    End Sub
    ''' <summary>
    ''' Only rows with a first or last name are tried. For example, row 1 "Ann" / "Lee" is checked
    ''' as "Lee, Ann", and a fully blank row 2 is passed over.
    ''' </summary>
    Private Sub btnRefsSave_Click(ByVal sender As Object, ByVal ev As System.EventArgs) Handles btnRefsSave.Click
        Dim N As Integer
        ' Copying the boxes into the slots first makes every Firstname and Lastname a non-null
        ' string, which the Length checks below depend on.
        RefStorePage()
        For i = 1 To NSlots
            E = Emps(i)
            If E IsNot Nothing AndAlso (E.Firstname.Length > 0 Or E.Lastname.Length > 0) Then
                ' Duplicates are detected by the "Last, First" text, so two people with the same
                ' name count as one.
                If E.ExistsInDBText(E.Lastname & ", " & E.Firstname, False) Then
                    MessageBox.Show(E.Lastname & ", " & E.Firstname & " is already in the database.")
                Else
                    ' N counts only rows that AddtoDB reports as added; duplicates and failed adds
                    ' are left out of the final message.
                    If E.AddtoDB(False, True) Then N += 1
                End If
            End If
        Next i
        ' Shows the Employees list on frmAll2 and refreshes it so the new rows appear there. Show
        ' then brings this form forward again.
        frmAll2.TC.SelectedTab = frmAll2.EmpsTab
        frmMain.RefreshFrmAll2(False)
        Show()
        MessageBox.Show(N.ToString & " Employees added to database.")
    End Sub
    Sub RefStorePage()
        Dim BS As Integer = 0
        QAddRef(BS + 1, txtFirstName1, txtLastName1, txtEmail1)
        QAddRef(BS + 2, txtFirstName2, txtLastName2, txtEmail2)
        QAddRef(BS + 3, txtFirstName3, txtLastName3, txtEmail3)
        QAddRef(BS + 4, txtFirstName4, txtLastName4, txtEmail4)
        QAddRef(BS + 5, txtFirstName5, txtLastName5, txtEmail5)
        QAddRef(BS + 6, txtFirstName6, txtLastName6, txtEmail6)
        QAddRef(BS + 7, txtFirstName7, txtLastName7, txtEmail7)
        QAddRef(BS + 8, txtFirstName8, txtLastName8, txtEmail8)
        QAddRef(BS + 9, txtFirstName9, txtLastName9, txtEmail9)
        QAddRef(BS + 10, txtFirstName10, txtLastName10, txtEmail10)
    End Sub
    Sub QAddRef(N As Integer, tfn As TextBox, tln As TextBox, tem As TextBox)
        Dim I As Integer = N
        E = Emps(I)
        E.Firstname = tfn.Text
        E.Lastname = tln.Text
        E.Email = tem.Text
        ' Every stored row is marked active, including blank rows; the blank rows are never saved.
        E.ActiveFlag = "Y"
    End Sub
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefsClose.Click, btnTeamsClose.Click, btnTmemClose.Click, btnOrgsClose.Click,
        btnSitesClose.Click, btnGamesClose.Click, btnAsssClose.Click
        Me.Close()
    End Sub
    Private Sub btnRefsClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefsClear.Click
        If MessageBox.Show("Clear all displayed Employees?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' ReDim replaces the whole array before each slot gets a blank object. The redisplay
            ' then empties every row.
            ReDim Emps(NSlots)
            For i = 1 To NSlots : Emps(i) = New clsEmployee : Next i
            SetupRefPage()
        End If
    End Sub
    Sub SetupTeamPage()
        Dim BS As Integer = 0
        For i = 1 To NSlots
            If Teams(i) Is Nothing Then Teams(i) = New clsTeam
        Next i
        QTeamSetup(BS + 1, lblNumber1, txtNN1)
        QTeamSetup(BS + 2, lblNumber2, txtNN2)
        QTeamSetup(BS + 3, lblNumber3, txtNN3)
        QTeamSetup(BS + 4, lblNumber4, txtNN4)
        QTeamSetup(BS + 5, lblNumber5, txtNN5)
        QTeamSetup(BS + 6, lblNumber6, txtNN6)
        QTeamSetup(BS + 7, lblNumber7, txtNN7)
        QTeamSetup(BS + 8, lblNumber8, txtNN8)
        QTeamSetup(BS + 9, lblNumber9, txtNN9)
        QTeamSetup(BS + 10, lblNumber10, txtNN10)
    End Sub
    Sub QTeamSetup(I As Integer, lbl As Label, txtNN As TextBox)
        lbl.Text = I.ToString
        T = Teams(I)
        txtNN.Text = T.TeamTitle
    End Sub
    ''' <summary>
    ''' Blank team rows are skipped and duplicates are reported. The empty check and the duplicate
    ''' check both read TextA, not the TeamTitle field that TeamStorePage sets.
    ''' </summary>
    Private Sub btnTeamsSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTeamSave.Click
        Dim N As Integer
        TeamStorePage()
        Dim oTeam As clsTeam
        For i = 1 To NSlots
            oTeam = Teams(i)
            If oTeam IsNot Nothing AndAlso oTeam.TextA.Length > 0 Then
                If oTeam.ExistsInDBText(oTeam.TextA, False) Then
                    MessageBox.Show(oTeam.TextA & " is already in the database.")
                Else
                    If oTeam.AddtoDB(False, True) Then N += 1
                End If
            End If
        Next i
        frmAll2.TC.SelectedTab = frmAll2.TeamsTab
        frmMain.RefreshFrmAll2(False)
        Show()
        MessageBox.Show(N.ToString & " Teams added to database.")
    End Sub
    Sub TeamStorePage()
        Dim BS As Integer = 0
        QAddTeam(BS + 1, txtNN1.Text)
        QAddTeam(BS + 2, txtNN2.Text)
        QAddTeam(BS + 3, txtNN3.Text)
        QAddTeam(BS + 4, txtNN4.Text)
        QAddTeam(BS + 5, txtNN5.Text)
        QAddTeam(BS + 6, txtNN6.Text)
        QAddTeam(BS + 7, txtNN7.Text)
        QAddTeam(BS + 8, txtNN8.Text)
        QAddTeam(BS + 9, txtNN9.Text)
        QAddTeam(BS + 10, txtNN10.Text)
    End Sub
    Sub QAddTeam(N As Integer, NN As String)
        Dim I As Integer = N
        T = Teams(I)
        T.TeamTitle = NN
    End Sub
    Private Sub btnTeamClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTeamClear.Click
        If MessageBox.Show("Clear all displayed Teams?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ReDim Teams(NSlots)
            For i = 1 To NSlots : Teams(i) = New clsTeam : Next i
            SetupTeamPage()
        End If
    End Sub
    Sub SetupTmemPage()
        Dim BS As Integer = 0
        For i = 1 To NSlots
            If Tmems(i) Is Nothing Then Tmems(i) = New clsTmem
            ' Choose picks the i-th row label (it counts from 1) and returns an Object, hence the
            ' cast. The employee and team combo boxes come from the indexed arrays cmbTMEmps and
            ' cmbTMTeams.
            QTmemSetup(BS + i, CType(Choose(i, lblNumber1, lblNumber2, lblNumber3, lblNumber4, lblNumber5, lblNumber6, lblNumber7, lblNumber8, lblNumber9, lblNumber10), Label), cmbTMEmps(i), cmbTMTeams(i))
        Next i
    End Sub
    Sub QTmemSetup(I As Integer, lbl As Label, ByRef cmbEmp As ComboBox, ByRef cmbTeam As ComboBox)
        lbl.Text = I.ToString
        M = Tmems(I)
        ' A row with no employee, or one whose ID is 0, shows a single space instead of a name.
        ' The same rule applies to the team box below.
        If M.Emp Is Nothing OrElse M.Emp.ID = 0 Then
            cmbEmp.Text = " "
        Else
            cmbEmp.Text = M.Emp.TextA
        End If
        If M.Team Is Nothing OrElse M.Team.ID = 0 Then
            cmbTeam.Text = " "
        Else
            cmbTeam.Text = M.Team.TextA
        End If
    End Sub
    Sub TmemStorePage()
        QAddTmem(1, cmbTMEmp1.Text, cmbTMTeam1.Text)
        QAddTmem(2, cmbTMEmp2.Text, cmbTMTeam2.Text)
        QAddTmem(3, cmbTMEmp3.Text, cmbTMTeam3.Text)
        QAddTmem(4, cmbTMEmp4.Text, cmbTMTeam4.Text)
        QAddTmem(5, cmbTMEmp5.Text, cmbTMTeam5.Text)
        QAddTmem(6, cmbTMEmp6.Text, cmbTMTeam6.Text)
        QAddTmem(7, cmbTMEmp7.Text, cmbTMTeam7.Text)
        QAddTmem(8, cmbTMEmp8.Text, cmbTMTeam8.Text)
        QAddTmem(9, cmbTMEmp9.Text, cmbTMTeam9.Text)
        QAddTmem(10, cmbTMEmp10.Text, cmbTMTeam10.Text)
    End Sub
    Sub QAddTmem(N As Integer, strEmp As String, strTeam As String)
        Dim I As Integer = N
        M = Tmems(I)
        ' Turns the text in each row's combo boxes back into an employee and a team by looking
        ' them up by text in XEmployees and XTeams. The results arrive through E and T before
        ' being attached to the membership.
        XEmployees.FindItemWithText(strEmp, E)
        XTeams.FindItemWithText(strTeam, T)
        M.Emp = E
        M.Team = T
    End Sub
    Private Sub btnTmemClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTmemClear.Click
        If MessageBox.Show("Clear all displayed Memberships?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ReDim Tmems(NSlots)
            For i = 1 To NSlots : Tmems(i) = New clsTmem : Next i
            SetupTmemPage()
        End If
    End Sub
    Private Sub btnTmemAdd_Click(ByVal sender As Object, ByVal ee As System.EventArgs) Handles btnTmemAdd.Click
        Dim N As Integer
        TmemStorePage()
        For i = 1 To NSlots
            M = Tmems(i)
            ' A row is tried only when both its employee and its team have a positive ID.
            If M IsNot Nothing AndAlso (M.Emp.ID > 0 And M.Team.ID > 0) Then
                If M.ExistsInDBText(M.TextA, False) Then
                    MessageBox.Show("Membership " & M.TextA & " is already in the database.")
                Else
                    If M.AddtoDB(False, True) Then N += 1
                    ' The first membership saved for an employee with no primary team
                    ' (PrimaryTeam_ID 0) makes that team the primary one, and the employee is
                    ' saved again. This step runs whether or not AddtoDB reported success.
                    If M.Emp.PrimaryTeam_ID = 0 Then
                        M.Emp.PrimaryTeam_ID = M.Team.ID
                        M.Emp.SavetoDB()
                    End If
                End If
            End If
        Next i
        frmAll2.TC.SelectedTab = frmAll2.TMemsTab
        frmMain.RefreshFrmAll2(False)
        Show()
        MessageBox.Show(N.ToString & " Employee Team Memberships added to database.")
    End Sub
    Sub SetupOrgPage()
        Dim BS As Integer = 0
        For i = 1 To NSlots
            If Custs(i) Is Nothing Then Custs(i) = New clsCustomer
        Next i
        QOrgSetup(BS + 1, lblNumber1, txtOrgName1)
        QOrgSetup(BS + 2, lblNumber2, txtOrgName2)
        QOrgSetup(BS + 3, lblNumber3, txtOrgName3)
        QOrgSetup(BS + 4, lblNumber4, txtOrgName4)
        QOrgSetup(BS + 5, lblNumber5, txtOrgName5)
        QOrgSetup(BS + 6, lblNumber6, txtOrgName6)
        QOrgSetup(BS + 7, lblNumber7, txtOrgName7)
        QOrgSetup(BS + 8, lblNumber8, txtOrgName8)
        QOrgSetup(BS + 9, lblNumber9, txtOrgName9)
        QOrgSetup(BS + 10, lblNumber10, txtOrgName10)
    End Sub
    ''' <summary>
    ''' Shows the slot number and the customer's stored name in the row.
    ''' </summary>
    Sub QOrgSetup(I As Integer, lbl As Label, tfn As TextBox)
        lbl.Text = I.ToString
        C = Custs(I)
        tfn.Text = C.Name
    End Sub
    Private Sub btnOrgsAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrgsAdd.Click
        Dim N As Integer
        OrgStorePage()
        For i = 1 To NSlots
            C = Custs(i)
            ' Rows with an empty customer name are skipped; the duplicate check is by name.
            If C IsNot Nothing AndAlso C.Name.Length > 0 Then
                If C.ExistsInDBText(C.Name, False) Then
                    MessageBox.Show(C.Name & " is already in the database.")
                Else
                    If C.AddtoDB(False, True) Then N += 1
                End If
            End If
        Next i
        frmAll2.TC.SelectedTab = frmAll2.CustomersTab
        frmMain.RefreshFrmAll2(False)
        Show()
        MessageBox.Show(N.ToString & " Customers added to database.")
    End Sub
    Sub OrgStorePage()
        Dim BS As Integer = 0
        QAddOrg(BS + 1, txtOrgName1)
        QAddOrg(BS + 2, txtOrgName2)
        QAddOrg(BS + 3, txtOrgName3)
        QAddOrg(BS + 4, txtOrgName4)
        QAddOrg(BS + 5, txtOrgName5)
        QAddOrg(BS + 6, txtOrgName6)
        QAddOrg(BS + 7, txtOrgName7)
        QAddOrg(BS + 8, txtOrgName8)
        QAddOrg(BS + 9, txtOrgName9)
        QAddOrg(BS + 10, txtOrgName10)
    End Sub
    Sub QAddOrg(N As Integer, tfn As TextBox)
        Dim I As Integer = N
        C = Custs(I)
        C.Name = tfn.Text
    End Sub
    Private Sub btnOrgsClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrgsClear.Click
        If MessageBox.Show("Clear all displayed Customers?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Gives each customer slot a fresh object without redimensioning the array, then
            ' redisplays the rows.
            For i = 1 To NSlots : Custs(i) = New clsCustomer : Next i
            SetupOrgPage()
        End If
    End Sub
    Sub SetupSitePage()
        Dim BS As Integer = 0
        For i = 1 To NSlots
            If Sites(i) Is Nothing Then Sites(i) = New clsSite
        Next i
        QSiteSetup(BS + 1, lblNumber1, txtSiteName1)
        QSiteSetup(BS + 2, lblNumber2, txtSiteName2)
        QSiteSetup(BS + 3, lblNumber3, txtSiteName3)
        QSiteSetup(BS + 4, lblNumber4, txtSiteName4)
        QSiteSetup(BS + 5, lblNumber5, txtSiteName5)
        QSiteSetup(BS + 6, lblNumber6, txtSiteName6)
        QSiteSetup(BS + 7, lblNumber7, txtSiteName7)
        QSiteSetup(BS + 8, lblNumber8, txtSiteName8)
        QSiteSetup(BS + 9, lblNumber9, txtSiteName9)
        QSiteSetup(BS + 10, lblNumber10, txtSiteName10)
    End Sub
    Sub QSiteSetup(I As Integer, lbl As Label, tsn As TextBox)
        lbl.Text = I.ToString
        Si = Sites(I)
        ' Every row writes the one shared customer combo box, so after SetupSitePage it shows slot
        ' 10's customer name.
        cmbSitesCust.Text = Si.CustomerName
        tsn.Text = Si.SiteName
    End Sub
    Private Sub btnSitesSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSitesAdd.Click
        Dim N As Integer
        SiteStorePage()
        ' All sites on the page belong to the customer picked in cmbSitesCust. C holds that
        ' customer's record, and its ID is stamped on every slot, blank rows included, before the
        ' blank rows are skipped.
        XCustomers.FindItemWithText(cmbSitesCust.Text, C)
        For i = 1 To NSlots
            Si = Sites(i)
            Si.CustomerID = C.ID
            If Si IsNot Nothing AndAlso Si.SiteName.Length > 0 Then
                ' The duplicate check reads the site's TextA, while the message names the site by
                ' SiteName.
                If Si.ExistsInDBText(Si.TextA, False) Then
                    MessageBox.Show(Si.SiteName & " is already in the database.")
                Else
                    If Si.AddtoDB(False, True) Then N += 1
                End If
            End If
        Next i
        frmAll2.TC.SelectedTab = frmAll2.SitesTab
        frmMain.RefreshFrmAll2(False)
        Show()
        MessageBox.Show(N.ToString & " Sites added to database.")
    End Sub
    Sub SiteStorePage()
        QAddSite(1, txtSiteName1.Text)
        QAddSite(2, txtSiteName2.Text)
        QAddSite(3, txtSiteName3.Text)
        QAddSite(4, txtSiteName4.Text)
        QAddSite(5, txtSiteName5.Text)
        QAddSite(6, txtSiteName6.Text)
        QAddSite(7, txtSiteName7.Text)
        QAddSite(8, txtSiteName8.Text)
        QAddSite(9, txtSiteName9.Text)
        QAddSite(10, txtSiteName10.Text)
    End Sub
    Sub QAddSite(N As Integer, strSite As String)
        Dim I As Integer = N
        Si = Sites(I)
        Si.SiteName = strSite
        ' Each row looks up the chosen customer again and stores both its ID and the combo box
        ' text in the site slot.
        XCustomers.FindItemWithText(cmbSitesCust.Text, C)
        Si.CustomerID = C.ID
        Si.CustomerName = cmbSitesCust.Text
    End Sub
    Private Sub btnSitesClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSitesClear.Click
        If MessageBox.Show("Clear all displayed Sites?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ReDim Sites(NSlots)
            For i = 1 To NSlots : Sites(i) = New clsSite : Next i
            SetupSitePage()
        End If
    End Sub
    Private Sub cmbHomeTeam1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
    cmbCust1.SelectedIndexChanged, cmbCust2.SelectedIndexChanged,
    cmbCust3.SelectedIndexChanged, cmbCust4.SelectedIndexChanged, cmbCust5.SelectedIndexChanged,
    cmbCust6.SelectedIndexChanged, cmbCust7.SelectedIndexChanged, cmbCust8.SelectedIndexChanged,
    cmbCust9.SelectedIndexChanged, cmbCust10.SelectedIndexChanged
        ' Routes a change in any of the ten job-customer combo boxes to LoadJobSites with that
        ' row's site combo box. The handler stops at the first match.
        If sender Is cmbCust1 Then LoadJobSites(cmbCustSite1, cmbCust1) : Exit Sub
        If sender Is cmbCust2 Then LoadJobSites(cmbCustSite2, cmbCust2) : Exit Sub
        If sender Is cmbCust3 Then LoadJobSites(cmbCustSite3, cmbCust3) : Exit Sub
        If sender Is cmbCust4 Then LoadJobSites(cmbCustSite4, cmbCust4) : Exit Sub
        If sender Is cmbCust5 Then LoadJobSites(cmbCustSite5, cmbCust5) : Exit Sub
        If sender Is cmbCust6 Then LoadJobSites(cmbCustSite6, cmbCust6) : Exit Sub
        If sender Is cmbCust7 Then LoadJobSites(cmbCustSite7, cmbCust7) : Exit Sub
        If sender Is cmbCust8 Then LoadJobSites(cmbCustSite8, cmbCust8) : Exit Sub
        If sender Is cmbCust9 Then LoadJobSites(cmbCustSite9, cmbCust9) : Exit Sub
        If sender Is cmbCust10 Then LoadJobSites(cmbCustSite10, cmbCust10) : Exit Sub
    End Sub
    ''' <summary>
    ''' Builds a flat drop-down grid column bound to the Ref1 data property. The column is 90 pixels
    ''' wide, its list is 160 pixels wide, and it shows up to 10 items at a time.
    ''' </summary>
    Private Function CreateComboBoxColumn() As DataGridViewComboBoxColumn
        Dim Column As New DataGridViewComboBoxColumn
        Column.Name = "Ref1"
        Column.DataPropertyName = "Ref1"
        Column.HeaderText = "Ref1"
        Column.DropDownWidth = 160
        Column.Width = 90
        Column.MaxDropDownItems = 10
        Column.FlatStyle = FlatStyle.Flat
        Return Column
    End Function
    Private Sub cmbJobsCust_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbJobsCust.SelectedIndexChanged
        ' Changing the customer on the Jobs tab reloads the job controls through LoadJobCntrls.
        LoadJobCntrls()
    End Sub

End Class
