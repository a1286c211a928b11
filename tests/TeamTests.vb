Imports WorkSched

''' <summary>Employee teams and team memberships: the team editor (also the membership editor) and the All List tabs.</summary>
Public Class TeamTests

    ' Ann, Bob and Cy, with the All List tables loaded as after start-up.
    Private Shared Function NewDb() As ProgramDb
        ' The ProgramDb is made first so its fresh database is open for the inserts; all three
        ' rows carry DID 1, and the tests take Employee_ID 1, 2 and 3 to be Ann, Bob and Cy in
        ' insertion order.
        Dim Db As New ProgramDb
        For Each N In {"Ann,Adams", "Bob,Baker", "Cy,Cole"}
            ' Each entry is split on its comma into first and last name; PrimaryTeam_ID 0 is the
            ' value the tests expect back once a member is dropped or a team deleted.
            clsGlobals.Dbo.GenNonQuerySql("Insert into WS_Employees (DID,Firstname,Lastname,Cmp_ID,PrimaryTeam_ID) values (1,'" & N.Split(","c)(0) & "','" & N.Split(","c)(1) & "',1,0)")
        Next
        ' Reloads the All List tables so the editor's lead and member lists, and the TblTeams and
        ' TblTmems asserts, see the new employees.
        clsGlobals.frmAll2.InitAllItemsTables()
        Return Db
    End Function

    Private Shared Function Num(ByVal Sql As String) As Integer
        ' Only the first column of the first row is read and the result of Read is not checked, so
        ' the query must yield a row with a non-null value, as count(*) and an existing ID do.
        Dim Dr = clsGlobals.Dbo.GenGetReader(Sql)
        Dr.Read()
        Num = CInt(Dr(0))
        Dr.Close()
    End Function

    Private Shared Function TeamID(ByVal Title As String) As Integer
        ' Titles are unique once saved, as TeamTitleIsRequiredAndUnique checks, so the lookup
        ' finds one team.
        Return Num("Select Team_ID from WS_Teams where TeamTitle='" & Title & "'")
    End Function

    ' As clsTeam.Show opens the editor: Setup, then ShowItem (0 = new).
    Private Shared Function Editor(ByVal ID As Integer) As formTeamAddEdit
        Dim F As New formTeamAddEdit
        ' bLoaded is False only while Setup fills the form; ShowItem then loads that team, or a
        ' blank one for 0. The form is never shown, so AskSave and ChkDelete run on it directly.
        F.bLoaded = False : F.Setup() : F.bLoaded = True
        F.ShowItem = ID
        Return F
    End Function

    Private Shared Function AddTeam(ByVal Title As String, ByVal Type As String, ByVal Lead As String, ParamArray Members() As String) As formTeamAddEdit
        Dim F = Editor(0)
        ' The lead is picked by its display text, and members go into the list in the same "Last,
        ' First" form the editor shows.
        F.txtTeamTitle.Text = Title : F.txtTeamType.Text = Type : F.cmbTeamLead.Text = Lead
        For Each M In Members
            F.lbEmpMembers.Items.Add(M)
        Next
        ' A save that fails stops the test here rather than at a later count.
        Assert.True(F.AskSave(False))
        Return F
    End Function

    <Fact>
    Public Sub AddTeamWritesTeamMembershipsAndPrimaryTeams()
        Using Db = NewDb()
            ' Ann as lead gives TeamLead_ID 1; both listed members, who had PrimaryTeam_ID 0, take
            ' Alpha as primary team, so both member counts are 2.
            AddTeam("Alpha", "Day", "Adams, Ann", "Baker, Bob")
            Dim T = TeamID("Alpha")
            Assert.Equal(1, Num("Select count(*) from WS_Teams where TeamTitle='Alpha' and TeamType='Day' and TeamLead_ID=1"))
            Assert.Equal(2, Num("Select count(*) from WS_TeamMems where Team_ID=" & T & " and Employee_ID in (1,2)"))
            Assert.Equal(2, Num("Select count(*) from WS_Employees where PrimaryTeam_ID=" & T))
            Assert.Contains("Team Added: Alpha added.", Db.Boxes.Shown)
            ' The save also refreshes the All List form's tables, so the new team and its two
            ' memberships show there without a reload.
            Assert.Equal({"Alpha"}, clsGlobals.frmAll2.TblTeams.Rows.Cast(Of DataRow).Select(Function(r) r("TeamTitle").ToString))
            Assert.Equal(2, clsGlobals.frmAll2.TblTmems.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EditTeamRewritesMembersAndResetsPrimaryTeamOfDroppedMember()
        Using Db = NewDb()
            AddTeam("Alpha", "Day", "Adams, Ann", "Baker, Bob")
            Dim T = TeamID("Alpha")
            ' This first edit is answered No; the second, after the jobs exist, is answered Yes,
            ' so the assignment count asserted at the end rests on that Yes.
            Db.Boxes.Answer = "No"
            Dim F = Editor(T)
            ' An existing team opens with Save as the button's caption, telling an edit from an
            ' add.
            Assert.Equal("Save", F.cmdSave.Text)
            F.txtTeamType.Text = "Night"
            F.lbEmpMembers.Items.Remove("Baker, Bob")
            F.lbEmpMembers.Items.Add("Cole, Cy")
            Assert.True(F.AskSave(False))
            Assert.Equal(1, Num("Select count(*) from WS_Teams where TeamType='Night'"))
            Assert.Equal(2, Num("Select count(*) from WS_TeamMems where Team_ID=" & T & " and Employee_ID in (1,3)"))
            ' Bob, dropped, goes back to PrimaryTeam_ID 0; Cy, added without a primary team, takes
            ' T.
            Assert.Equal(0, Num("Select PrimaryTeam_ID from WS_Employees where Employee_ID=2"))
            Assert.Equal(T, Num("Select PrimaryTeam_ID from WS_Employees where Employee_ID=3"))
            Assert.Contains("Team Saved: Alpha saved.", Db.Boxes.Shown)

            ' Answering Yes removes each of a dropped member's assignments to the team's coming jobs.
            For Each Day In {3, 4}
                ' Two jobs of team T, 3 and 4 days from today so they lie ahead, each holding one
                ' assignment of Cy (Employee_ID 3); max(Job_ID) picks the job just inserted.
                ProgramDb.Exec("Insert into WS_Jobs (Cmp_ID,DID,JobTitle,Team_ID,JobStartDate,JobEndDate) values (1,1,'J',?,?,?)", T, Today.AddDays(Day), Today.AddDays(Day).AddHours(2))
                ProgramDb.Exec("Insert into WS_Assignments (Cmp_ID,DID,Job_ID,Employee_ID,Pos) values (1,1,?,3,0)", Num("Select max(Job_ID) from WS_Jobs"))
            Next
            ' Reloads so the editor opened next sees the new jobs and assignments.
            clsGlobals.frmAll2.InitAllItemsTables()
            Db.Boxes.Answer = "Yes"
            F = Editor(T)
            F.lbEmpMembers.Items.Remove("Cole, Cy")
            Assert.True(F.AskSave(False))
            Assert.Equal(0, Num("Select count(*) from WS_Assignments where Employee_ID=3"))
        End Using
    End Sub

    <Fact>
    Public Sub TeamTitleIsRequiredAndUnique()
        Using Db = NewDb()
            Dim F = Editor(0)
            ' A blank title fails; the second new editor fails on the duplicate title, each with
            ' its own box text, and only the first Alpha reaches WS_Teams.
            Assert.False(F.AskSave(False))
            AddTeam("Alpha", "Day", "None")
            F = Editor(0)
            F.txtTeamTitle.Text = "Alpha"
            Assert.False(F.AskSave(False))
            Assert.Contains("Team Not Saved.: Team cannot be Saved: " & vbCrLf & "Team Title is missing." & vbCrLf, Db.Boxes.Shown)
            Assert.Contains("Team Not Saved.: Team cannot be Saved: " & vbCrLf & "Alpha already Exists." & vbCrLf, Db.Boxes.Shown)
            Assert.Equal(1, Num("Select count(*) from WS_Teams"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteTeamRemovesMembershipsAndResetsEmployeesAndJobs()
        Using Db = NewDb()
            AddTeam("Alpha", "Day", "Adams, Ann", "Baker, Bob")
            Dim T = TeamID("Alpha")
            ' A job tied to the team; the later Select Team_ID needs this row to remain, so the
            ' delete must reset its Team_ID to 0 and keep the job.
            clsGlobals.Dbo.GenNonQuerySql("Insert into WS_Jobs (Cmp_ID,DID,JobTitle,Team_ID) values (1,1,'J'," & T & ")")
            Dim F = Editor(T)
            ' The confirmation is answered Yes, the Ui default, so the delete goes through.
            F.ChkDelete()
            Assert.Contains("Delete Team?: Delete Team: Alpha?", Db.Boxes.Shown)
            Assert.Equal(0, Num("Select count(*) from WS_Teams"))
            Assert.Equal(0, Num("Select count(*) from WS_TeamMems"))
            Assert.Equal(0, Num("Select count(*) from WS_Employees where PrimaryTeam_ID<>0"))
            Assert.Equal(0, Num("Select Team_ID from WS_Jobs"))
            Assert.Equal(0, clsGlobals.frmAll2.TblTeams.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteDisplayedTeamsKeepsFilteredOutTeamsAndDeleteAllRemovesEvery()
        Using Db = NewDb()
            AddTeam("Alpha", "Day", "Adams, Ann")
            AddTeam("Bravo", "Night", "Cole, Cy")
            ' Setting the type filter's text refilters TblTeams at once, leaving only Bravo
            ' displayed for the button that follows.
            clsGlobals.frmAll2.cmbTeamType.Text = "Night"
            Assert.Equal({"Bravo"}, clsGlobals.frmAll2.TblTeams.Rows.Cast(Of DataRow).Select(Function(r) r("TeamTitle").ToString))
            ProgramDb.Raise(clsGlobals.frmAll2, "btnDeleteTeamsAllDisplayed_Click")
            Assert.Equal(1, Num("Select count(*) from WS_Teams where TeamTitle='Alpha'"))
            Assert.Equal(0, Num("Select count(*) from WS_Teams where TeamTitle='Bravo'"))
            ' The displayed delete removes only Bravo, Alpha staying; Delete All then clears every
            ' team, membership and primary team.
            Assert.Equal(0, Num("Select count(*) from WS_TeamMems where Employee_ID=3"))
            ProgramDb.Raise(clsGlobals.frmAll2, "btnDeleteTeamsAll_Click")
            Assert.Equal(0, Num("Select count(*) from WS_Teams"))
            Assert.Equal(0, Num("Select count(*) from WS_TeamMems"))
            Assert.Equal(0, Num("Select count(*) from WS_Employees where PrimaryTeam_ID<>0"))
            Assert.Contains("Teams Deleted.: All Teams Deleted.", Db.Boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub SelectEmployeesInTeamListsTheTickedEmployees()
        Using Db = NewDb()
            Dim F = Editor(0)
            F.lbEmpMembers.Items.Add("Adams, Ann")
            ' The pick dialog holds up the click handler, so a timer on the same UI thread finds
            ' it, records whether Ann, already a member, is ticked, ticks Bob and accepts.
            Dim Tm As New Windows.Forms.Timer With {.Interval = 100}, MemberTicked As Boolean
            AddHandler Tm.Tick, Sub()
                                    Dim P = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType.Name = "frmPick")
                                    If P Is Nothing Then Exit Sub
                                    Tm.Stop()
                                    Dim Lv = P.Controls.OfType(Of ListView).First
                                    MemberTicked = Lv.Items(0).Checked
                                    ' Index 0 is taken as Ann and 1 as Bob, the order the dialog
                                    ' lists the employees.
                                    Lv.Items(1).Checked = True
                                    CType(P.AcceptButton, Button).PerformClick()
                                End Sub
            Tm.Start()
            ProgramDb.Raise(F, "btnSelectEmptoAssign_Click")
            Tm.Dispose()
            Assert.True(MemberTicked)
            ' Accepting replaces the member list with the ticked employees: Ann kept, Bob added.
            Assert.Equal({"Adams, Ann", "Baker, Bob"}, F.lbEmpMembers.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub MembershipEditorOpensTheMembershipsTeam()
        Using Db = NewDb()
            ' With no teams the membership editor is refused with a message box.
            Call New clsTmem().Show(0)
            Assert.Contains("No Teams Exist: No possible Team Memberships exist because no Teams are currently defined.", Db.Boxes.Shown)
            AddTeam("Alpha", "Day", "Adams, Ann")
            AddTeam("Bravo", "Night", "Cole, Cy", "Baker, Bob")
            ' Bob is listed only under Bravo, so this is his Bravo membership.
            Dim M = Num("Select TeamMem_ID from WS_TeamMems where Employee_ID=2")
            Dim Tm As New Windows.Forms.Timer With {.Interval = 100}, Shown As String = ""
            AddHandler Tm.Tick, Sub()
                                    ' Show returns only once the editor is hidden; the tick reads
                                    ' the team title the membership opened on, drops Bob, saves
                                    ' and hides the form so Show can return.
                                    If Not clsGlobals.frmTmem.Visible Then Exit Sub
                                    Tm.Stop()
                                    Shown = clsGlobals.frmTmem.txtTeamTitle.Text
                                    clsGlobals.frmTmem.lbEmpMembers.Items.Remove("Baker, Bob")
                                    clsGlobals.frmTmem.cmdSave.PerformClick()
                                    clsGlobals.frmTmem.Hide()
                                End Sub
            Tm.Start()
            ' The membership form is made afresh for the membership; the team form is left alone.
            Dim OldTmem As Form = clsGlobals.frmTmem, OldTeam As Form = clsGlobals.frmTeam
            Dim Item As New clsTmem With {.ItemID = M}
            Item.Show(Item.ItemID)
            Tm.Dispose()
            Assert.NotSame(OldTmem, clsGlobals.frmTmem)
            Assert.Same(OldTeam, clsGlobals.frmTeam)
            Assert.Equal("Bravo", Shown)
            Assert.Equal(0, Num("Select count(*) from WS_TeamMems where Employee_ID=2"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteMembershipsOneDisplayedAndAll()
        Using Db = NewDb()
            ' Alpha holds all three employees, making it Bob's primary team; Bravo holds only Cy.
            AddTeam("Alpha", "Day", "Adams, Ann", "Baker, Bob", "Cole, Cy")
            AddTeam("Bravo", "Night", "None", "Cole, Cy")
            Dim All = clsGlobals.frmAll2
            ' One: Bob's membership of his primary team; his primary team is reset.
            All.cmbEmpTmems.Text = "Baker, Bob"
            ' The employee filter leaves Bob's one row; making its cell current selects it for the
            ' single-row delete.
            Assert.Equal(1, All.TblTmems.Rows.Count)
            All.DGTMems.CurrentCell = All.DGTMems.Rows(0).Cells(2)
            ProgramDb.Raise(clsGlobals.frmAll2, "btnDeleteTmems_Click")
            Assert.Contains("Delete Team Membership?: Delete Team Membership: Alpha: Baker, Bob?", Db.Boxes.Shown)
            Assert.Equal(0, Num("Select count(*) from WS_TeamMems where Employee_ID=2"))
            Assert.Equal(0, Num("Select PrimaryTeam_ID from WS_Employees where Employee_ID=2"))
            ' Displayed: only Bravo's.
            All.cmbEmpTmems.Text = "ALL"
            All.cmbTeamTitleTmems.Text = "Bravo"
            Assert.Equal(1, All.TblTmems.Rows.Count)
            ProgramDb.Raise(clsGlobals.frmAll2, "btnDeleteTmemsAllDisplayed_Click")
            Assert.Equal(0, Num("Select count(*) from WS_TeamMems where Team_ID=" & TeamID("Bravo")))
            ' Ann's and Cy's Alpha memberships remain, 2 rows; Delete All then removes them and
            ' resets primary teams but leaves both teams.
            Assert.Equal(2, Num("Select count(*) from WS_TeamMems"))
            ProgramDb.Raise(clsGlobals.frmAll2, "btnDeleteTmemsAll_Click")
            Assert.Equal(0, Num("Select count(*) from WS_TeamMems"))
            Assert.Equal(0, Num("Select count(*) from WS_Employees where PrimaryTeam_ID<>0"))
            Assert.Equal(2, Num("Select count(*) from WS_Teams"))
        End Using
    End Sub

    <Fact>
    Public Sub ColumnHeaderSortsTheNextLoad()
        Using Db = NewDb()
            AddTeam("Bravo", "Day", "None", "Cole, Cy")
            AddTeam("Alpha", "Night", "None", "Adams, Ann")
            Dim All = clsGlobals.frmAll2
            ' Alpha comes first though Bravo was added first.
            Assert.Equal({"Alpha", "Bravo"}, All.TblTeams.Rows.Cast(Of DataRow).Select(Function(r) r("TeamTitle").ToString))
            ' Row index -1 marks a header click; its effect is checked only after
            ' InitAllItemsTables reloads, where sorting by TID puts Bravo, saved first, before
            ' Alpha.
            All.GetType.GetMethod("DGTeams_ColumnHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(All,
                {Nothing, New DataGridViewCellMouseEventArgs(All.TblTeams.Columns("TID").Ordinal, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
            All.InitAllItemsTables()
            Assert.Equal({"Bravo", "Alpha"}, All.TblTeams.Rows.Cast(Of DataRow).Select(Function(r) r("TeamTitle").ToString))
            ' The same on the memberships grid by TeamType: Cy's Day row then Ann's Night row.
            All.GetType.GetMethod("DGTmems_ColumnHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(All,
                {Nothing, New DataGridViewCellMouseEventArgs(All.TblTmems.Columns("TeamType").Ordinal, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
            All.InitAllItemsTables()
            Assert.Equal({"Day", "Night"}, All.TblTmems.Rows.Cast(Of DataRow).Select(Function(r) r("TeamType").ToString))
            ' The type filter still narrows the sorted rows, leaving Ann's Night membership.
            All.cmbTeamTypeTmems.Text = "Night"
            Assert.Equal({"Adams, Ann"}, All.TblTmems.Rows.Cast(Of DataRow).Select(Function(r) r("Employee").ToString))
        End Using
    End Sub
End Class
