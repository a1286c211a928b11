' Edits one team at a time: its title, type, lead and member list. The team picker lists the entry
' stored under key 0 first, then only the teams shown in frmAll2's team grid. LoadItem fills the
' controls from a team, and GetScreenEmpInfo turns the member list box back into employee objects
' in Members. Saving runs AskSave, then ChkSave to validate and offer to update assignments, then
' SaveItem to write the team, fix employees' primary team and reload. Navigating, closing and
' opening the picker first call ChgItem, which compares the screen with curItem.
Imports System.ComponentModel
Imports ET
Imports GenSubs
Imports WSCode

Public Class formTeamAddEdit
    Implements BaseItemAddEditForm

    ''' <summary>
    ''' Shared working reference that LoadItem, LoadItems, ChgItem and SaveItem all reassign, so it
    ''' is only meaningful right after one of them sets it.
    ''' </summary>
    Public T As clsTeam
    ''' <summary>
    ''' The team currently on screen; an ItemID of 0 means Add mode.
    ''' </summary>
    Public curItem As clsTeam
    Public TL As New clsEmployee

    Public bAskSave As Boolean
    Public bLoaded As Boolean = False
    Public bTeamLoaded As Boolean = False
    Private LastCount As Integer
    Private J As Integer
    Private cmb As ComboBox
    Private cmb2 As ComboBox
    ''' <summary>
    ''' Employee objects behind the names in lbEmpMembers, rebuilt by GetScreenEmpInfo;
    ''' IsTeamChanged compares them with the team's stored members.
    ''' </summary>
    Private Members As New ArrayList
    Private NumberMembers As Integer
    Private MenuType As String = "Teams"
    Private bRefsLoaded As Boolean = False
    ''' <summary>
    ''' Lead text applied by the last lead change, so that name can be taken out of the member list
    ''' when the lead changes again.
    ''' </summary>
    Private strNewTeamLead As String

    Public Sub New()
        InitializeComponent()
        Position()
    End Sub

    Private Sub TeamAddEdit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        bLoaded = True
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        AskSave(False)
    End Sub

    Private Sub cmbItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles cmbItems.SelectedIndexChanged
        LoadItem(CType(cmbItems.SelectedItem, String))
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        NextItem()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrevious.Click
        PreviousItem()
    End Sub

    Private Sub TeamAddEdit_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Position()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        ChkDelete()
    End Sub

    Private Sub TeamAddEdit_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Unless the application is shutting down or the form is modal, the close is cancelled, so
        ' the hidden instance stays alive to be shown again.
        Me.Hide()
        If Not gClosing And Not Modal Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the lead in the member list. For example, changing the lead from A to B removes A if
    ''' no employee in Members has that text, then appends B unless B is already listed.
    ''' </summary>
    Private Sub cmbTeamLead_SelectedIndexChanged(ByVal sender As Object, ByVal ev As System.EventArgs) _
        Handles cmbTeamLead.SelectedIndexChanged
        Dim bFound As Boolean = False
        For Each E In Members
            If E.Text = strNewTeamLead Then bFound = True
        Next
        If Not bFound Then lbEmpMembers.Items.Remove(strNewTeamLead)
        bFound = False
        For i = 0 To lbEmpMembers.Items.Count - 1
            If lbEmpMembers.Items.Item(i).ToString = cmbTeamLead.Text Then
                bFound = True
                Exit For
            End If
        Next
        ' Index 0 is what LoadItem selects when a team has no lead, so it is never added as a
        ' member.
        If Not bFound And cmbTeamLead.SelectedIndex <> 0 Then
            lbEmpMembers.Items.Add(cmbTeamLead.Text)
        End If
        strNewTeamLead = cmbTeamLead.Text
    End Sub

    Private Sub TeamAddEdit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        ' The form hides whatever the answer to the save prompt, so declined changes stay only on
        ' the hidden controls until the next load.
        If ChgItem() Then AskSave(True)
        Me.Hide()
    End Sub

    Private Sub cmbItems_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cmbItems.DropDown
        ' Offers to save before the list opens, because picking another team reloads every control
        ' through LoadItem.
        If ChgItem() Then AskSave(True)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Teams")
    End Sub

    Public Sub Setup() Implements BaseItemAddEditForm.Setup
        LoadItems()
        LoadOtherControls()
        Position()
        HP.HelpNamespace = HelpFile
    End Sub

    Public Function ChkSave(ByRef Msg As String) As Boolean Implements BaseItemAddEditForm.ChkSave
        Dim bOk As Boolean = True
        Dim oItem As clsTeam
        Msg = ""
        Msg = ""
        Dim strName As String = txtTeamTitle.Text
        If strName.Trim.Length = 0 Then
            Msg = Msg & "Team Title is missing." & vbCrLf
            bOk = False
        End If
        ' A title match blocks the save when adding, or when the match is a different team. For
        ' example, editing team 5 to a title held by team 7 fails because 7 differs from 5.
        If XTeams.FindItemWithText(strName, oItem) AndAlso _
            ((curItem.ItemID = 0) Or ((curItem.ID > 0) And (oItem.ID > 0) And (oItem.ID <> curItem.ItemID))) Then
            Msg = Msg & strName & " already Exists." & vbCrLf
            bOk = False
        End If
        If bOk And (txtTeamTitle.Text = "(new)") Then
            ' Replaces Msg rather than appending, since this check only runs once the earlier ones
            ' passed.
            Msg = "Team Title cannot be '(new)'." & vbCrLf
            bOk = False
        End If

        If Not bOk Then
            Return bOk
        End If

        ' Members must be fresh from the list box before IsTeamChanged compares it with the stored
        ' members.
        GetScreenEmpInfo()
        ' Asked only for a saved team whose membership changed while assignments exist. Cancel
        ' stops the save, and No saves without touching assignments.
        If (curItem.ItemID > 0) And IsTeamChanged() And (XAsss.oItems.Count > 0) Then
            Dim DR = MessageBox.Show("Team has changed." & vbCrLf & vbCrLf & _
                            "Do you want to update the Assignments for Team members for Jobs starting after " & Now.ToString & "?", _
                             "Update Assignments?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If DR = DialogResult.Cancel Then Return False
            If DR = DialogResult.Yes Then
                UpdateTeamAssignments()
            End If
        End If
        Return bOk
    End Function

    ''' <summary>
    ''' Works from the difference between the stored T.Members and the on-screen Members, so it must
    ''' run before SaveItem replaces T.Members. Removed members lose their team assignments and, if
    ''' this was their primary team, that link. Added members get assignments, and any member with
    ''' no primary team gets this one.
    ''' </summary>
    Public Sub UpdateTeamAssignments()
        For Each E In T.Members
            If Not Members.Contains(E) Then
                E.RemoveTeamAssignments()
                If E.PrimaryTeam_ID = curItem.ItemID Then
                    E.PrimaryTeam_ID = 0
                    E.SavetoDB()
                End If
            End If
        Next
        For Each E In Members
            If Not T.Members.Contains(E) Then
                E.AddTeamAssignments(T.ItemID)
            End If
            If (E.PrimaryTeam_ID = 0) Then
                E.PrimaryTeam_ID = T.ItemID
                E.SavetoDB()
            End If
        Next

    End Sub

    Public Function SaveItem() As Boolean Implements BaseItemAddEditForm.SaveItem
        ' Add mode works on a fresh team object instead of the placeholder entry.
        If cmdSave.Text = "Add" Then
            curItem = New clsTeam
        End If
        T = curItem
        If T.TeamTitle <> txtTeamTitle.Text Then blnTitlesChanged = True
        T.TeamTitle = txtTeamTitle.Text
        T.TeamType = txtTeamType.Text
        ' The lead ID is taken from whatever employee the lookup yields for the combo text.
        XEmployees.FindItemWithText(cmbTeamLead.Text, E)
        T.TeamLead_ID = E.ItemID

        GetScreenEmpInfo()
        ' The stored member list is replaced wholesale with the employees now on screen.
        T.Members.Clear()
        For Each E In Members
            T.Members.Add(E)
        Next

        If cmdSave.Text = "Save" Then
            T.SavetoDB()
            SB.Panels(0).Text = T.Text & " saved."
            MessageBox.Show(T.Text & " saved.", "Team Saved", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            ' After adding, curItem points at the collection entry under key 0, the same entry
            ' LoadItems lists first.
            T.AddtoDB(False, True)
            XTeams.oAdd(T)
            curItem = CType(XTeams.oItems(0), clsTeam)
            SB.Panels(0).Text = T.Text & " added."
            MessageBox.Show(T.Text & " added.", "Team Added", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        ' Members without a primary team adopt this team.
        For Each E In Members
            If E.PrimaryTeam_ID = 0 Then
                E.PrimaryTeam_ID = T.ItemID
                E.SavetoDB()
            End If
        Next
        ' Any employee still pointing at this team but no longer a member is reset to 0. For
        ' example, an employee removed from the list with PrimaryTeam_ID equal to this team is
        ' saved with 0.
        For Each D As DictionaryEntry In XEmployees.oItems
            E = CType(D.Value, clsEmployee)
            If (E.PrimaryTeam_ID = T.ItemID) And Not Members.Contains(E) Then
                E.PrimaryTeam_ID = 0
                E.SavetoDB()
            End If
        Next
        ' The grid is rebuilt first, because LoadItems reads its rows to fill the picker.
        frmAll2.InitItemsTables()
        LoadItems()
        Return True
    End Function

    'load the Members arraylist from the Screen
    Public Sub GetScreenEmpInfo()
        Dim ThisEmp As clsEmployee = Nothing
        Members.Clear()
        Dim m As Integer = lbEmpMembers.Items.Count
        ' Each name is looked up by text, and names whose employee has ItemID 0 are skipped, so
        ' Members can be shorter than the list box.
        For i = 1 To m
            Dim strName As String = CStr(lbEmpMembers.Items(i - 1))
            XEmployees.FindItemWithText(strName, ThisEmp)
            If ThisEmp.ItemID > 0 Then Members.Add(ThisEmp)
        Next
    End Sub

    'load the screen with the Item information
    Public Sub LoadItem(ByVal Name As String) Implements BaseItemAddEditForm.LoadItem
        ' bTeamLoaded stays false while the controls are being filled, but only once the form
        ' itself has loaded.
        If bLoaded Then bTeamLoaded = False
        XTeams.FindItemWithText(Name, T)
        txtTeamTitle.Text = T.TeamTitle
        txtTeamType.Text = T.TeamType

        lbEmpMembers.Items.Clear()
        Members.Clear()
        For Each E In T.Members
            ' Members whose ItemID is not a key in XEmployees are left out of both lists.
            If XEmployees.oItems.Contains(E.ItemID) Then
                Members.Add(E)
                lbEmpMembers.Items.Add(E.Text)
            End If
        Next
        ' The lead is fetched by ID key; a missing lead or one with ID 0 selects index 0.
        TL = CType(XEmployees.oItems.Item(T.TeamLead_ID), clsEmployee)
        If cmbTeamLead.Items.Count > 0 Then
            If TL Is Nothing Then
                cmbTeamLead.SelectedIndex = 0
            ElseIf TL.ItemID > 0 Then
                cmbTeamLead.Text = TL.Text
            Else
                cmbTeamLead.SelectedIndex = 0
            End If
        End If
        curItem = T
        If T.ItemID = 0 Then
            cmdSave.Text = "Add"
            ToolTip1.SetToolTip(cmdSave, "Add this Team")
            SB.Panels(0).Text = "Add " & curItem.Text
        Else
            cmdSave.Text = "Save"
            ToolTip1.SetToolTip(cmdSave, "Save this Team")
            ' Shows the position among the real teams. For example, selected index 3 in a picker
            ' of 6 entries shows "(3/5)", because entry 0 is not counted.
            SB.Panels(0).Text = "Edit " & curItem.Text & " (" & _
            cmbItems.SelectedIndex & "/" & cmbItems.Items.Count - 1 & ")"
        End If
        If bLoaded Then bTeamLoaded = True
    End Sub

    Public Sub LoadItems() Implements BaseItemAddEditForm.LoadItems
        cmbItems.Items.Clear()
        Dim i As Integer
        ' bInGrid is cleared on every team, then set again below only for teams found in the grid.
        For Each D As DictionaryEntry In XTeams.oItems
            T = CType(D.Value, clsTeam)
            T.bInGrid = False
        Next

        cmbItems.Items.Add(XTeams.oItems(0).Text)

        'load only those in the Grid
        For Each R As DataGridViewRow In frmAll2.DGTeams.Rows
            i = CType(R.Cells(0).Value, Integer)
            For Each D As DictionaryEntry In XTeams.oItems
                T = CType(D.Value, clsTeam)
                If T.ItemID = i Then
                    T.bInGrid = True
                    cmbItems.Items.Add(T.Text)
                    Exit For
                End If
            Next
        Next

        If (curItem Is Nothing) Or (cmbItems.Items.Count <= 1) Then
            cmbItems.SelectedIndex = 0
            Exit Sub
        End If

        ' The index must be above 0, because entry 0 is the placeholder; selecting the text makes
        ' the SelectedIndexChanged handler load that team.
        If cmbItems.FindStringExact(curItem.Text) > 0 Then
            cmbItems.SelectedItem = curItem.Text
            Return
        End If

        cmbItems.SelectedIndex = 0

    End Sub

    Private Sub LoadOtherControls()
        XEmployees.LoadComboWithItems(cmbTeamLead, False)
    End Sub

    Private Function ChgItem() As Boolean Implements BaseItemAddEditForm.ChgItem
        Dim bChanged As Boolean = False
        Dim oEmp As clsEmployee
        ' A title still reading "(new)" counts as unchanged, so an untouched Add screen never
        ' prompts.
        If txtTeamTitle.Text = "(new)" Then
            bChanged = False
        Else
            T = curItem
            ' An unsaved team compares against lead 0, so choosing any lead on the Add screen
            ' counts as a change.
            If T.ItemID = 0 Then T.TeamLead_ID = 0
            If T.TeamTitle <> txtTeamTitle.Text Then bChanged = True
            If T.TeamType <> txtTeamType.Text Then bChanged = True
            XEmployees.FindItemWithText(cmbTeamLead.Text, oEmp)
            If T.TeamLead_ID <> oEmp.ID Then bChanged = True
            If IsTeamChanged() Then bChanged = True
        End If
        Return bChanged
    End Function

    Private Sub Position()
        ' The button group sits three button heights above the bottom and is centred. For example,
        ' a 400-wide client and a 200-wide group give Left 100.
        grpBtn.Top = ClientSize.Height - cmdSave.Height * 3
        grpBtn.Left = (ClientSize.Width - grpBtn.Width) \ 2
    End Sub

    Private Function IsTeamChanged() As Boolean
        Dim bChanged As Boolean
        ' A different count, or any stored member missing from Members, means changed. For
        ' example, three members with one swapped for another still gives true.
        If (T.Members.Count <> Members.Count) Then
            bChanged = True
        Else
            For Each E In T.Members
                If Not Members.Contains(E) Then
                    bChanged = True
                End If
            Next
        End If
        Return bChanged
    End Function


    'Delete an item from the oList and the Screen
    Public Sub DeleteItem() Implements BaseItemAddEditForm.DeleteItem
        XTeams.Remove(curItem.ID)
        ' Clearing curItem makes LoadItems fall back to the first entry.
        curItem = Nothing
        frmAll2.InitTables()
        LoadItems()
    End Sub

    ''' <summary>
    ''' The parameter hides the field of the same name. When it is true, the user confirms first,
    ''' with wording that depends on Save or Add mode.
    ''' </summary>
    Public Function AskSave(ByVal bAskSave As Boolean) As Boolean Implements BaseItemAddEditForm.AskSave
        If bAskSave Then
            Dim bProceed As Boolean
            If cmdSave.Text = "Save" Then
                bProceed = (MessageBox.Show _
                    ("Save the changes to " & curItem.Text & "?", _
                     "Save changes?", _
                     MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            Else
                bProceed = (MessageBox.Show _
                    ("Add the " & Sing(MenuType) & ": " & curItem.Text & "?", _
                     "Add the " & Sing(MenuType) & "?", _
                     MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            End If
            If Not bProceed Then Return False
        End If

        ' ChkSave fills Msg with every reason the save was refused, and that text is shown below.
        If ChkSave(Msg) Then
            If SaveItem() Then
                ' After an add, the picker returns to the first entry, ready for another new team.
                If cmdSave.Text = "Add" Then cmbItems.SelectedIndex = 0
                Return True
            Else
                Return False
            End If
        Else
            MessageBox.Show(Sing(MenuType) & " cannot be Saved: " & vbCrLf & Msg, _
                            Sing(MenuType) & " Not Saved.", _
                            MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If

    End Function

    Public Sub ChkDelete() Implements BaseItemAddEditForm.ChkDelete
        ' The placeholder team cannot be deleted.
        If curItem.ItemID = 0 Then
            MessageBox.Show("Can't delete while adding a (new) " & Sing(MenuType) & ".", "Can't Delete", _
                MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' IsOkToRemoveFromDB decides whether the delete may go ahead, and the delete stops here if
        ' it refuses.
        If Not (curItem.IsOkToRemoveFromDB(True)) Then Exit Sub
        DeleteItem()
    End Sub

    Public Sub NextItem() Implements BaseItemAddEditForm.NextItem
        If ChgItem() Then AskSave(True)
        ' Stops at the last entry rather than wrapping around; PreviousItem likewise stops at
        ' index 0.
        If cmbItems.SelectedIndex < cmbItems.Items.Count - 1 Then
            cmbItems.SelectedIndex += 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the last one.")
        End If
    End Sub

    'move to the Previous Item, if any
    Public Sub PreviousItem() Implements BaseItemAddEditForm.PreviousItem
        If ChgItem() Then AskSave(True)
        If cmbItems.SelectedIndex > 0 Then
            cmbItems.SelectedIndex -= 1
            LoadItem(cmbItems.Text)
        Else
            MessageBox.Show("That's the first one.")
        End If
    End Sub

    Public Property ShowItem() As Integer Implements BaseItemAddEditForm.ShowItem
        Get
            Return curItem.ItemID
        End Get
        Set(ByVal Value As Integer)
            ' Takes a team ID. If the picker already shows that team, changing the selection would
            ' not reload it, so LoadItem is called directly.
            curItem = CType(XTeams.oItems.Item(Value), clsTeam)
            If (cmbItems.SelectedItem <> curItem.Text) Then
                cmbItems.SelectedItem = curItem.Text
                Return
            End If
            LoadItem(curItem.Text)
        End Set
    End Property

    Private Sub btnSelectEmptoAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectEmptoAssign.Click
        Dim strLine As String
        Dim strSql As String
        Dim tE As ET.clsETEleTab
        Dim bLeadFound As Boolean = False

        ' Fetches all employees of the current company, sorted by name, with their primary team
        ' title, or 'None' when PrimaryTeam_ID is 0.
        strSql = "Select E.*," & Dbo.Sqliif("E.PrimaryTeam_ID=0", "'None'", "TeamTitle") & " as PrimaryTeam from WS_Employees E Left Join WS_Teams T on E.PrimaryTeam_ID=T.Team_ID Where E.Cmp_ID=" & Cmp_ID.ToString & " Order by Lastname,Firstname "

        Dim Dt = Dbo.GetTab(strSql, "Emps")

        GetScreenEmpInfo()
        ' The current Members go to the selection dialog, which returns the chosen rows; ICancel
        ' of 1 means the user cancelled.
        Dt = EtSelectEmpsfromTable2(tE, "", Dt, Members)
        If tE.ICancel = 1 Then Exit Sub
        Dim RowCount As Integer = Dt.Rows.Count

        ' An empty choice leaves the existing member list untouched.
        If RowCount <= 0 Then Exit Sub
        NumberMembers = RowCount

        lbEmpMembers.Items.Clear()
        For Each R As DataRow In Dt.Rows
            ' The "Lastname, Firstname" text must match what XEmployees.FindItemWithText finds, or
            ' GetScreenEmpInfo skips the name.
            strLine = CStr(R!Lastname + ", " + R!Firstname)
            lbEmpMembers.Items.Add(strLine)
            If strLine = cmbTeamLead.Text Then bLeadFound = True
        Next
        ' The chosen lead is put back if the user left them out.
        If Not bLeadFound And cmbTeamLead.SelectedIndex <> 0 Then
            lbEmpMembers.Items.Add(cmbTeamLead.Text)
        End If
        ' Rebuilds Members so ChgItem and ChkSave see the new selection.
        GetScreenEmpInfo()

    End Sub

End Class
