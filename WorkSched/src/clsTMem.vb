' Represents one team membership, pairing one team with one employee, and builds the SQL that
' inserts, updates, deletes and reads it in WS_TeamMems. GetData resolves stored IDs through the
' shared XTeams and XEmployees lists, so those lists need their entries for a row to resolve.
' Removing a membership also clears the employee's primary team when it pointed at that team, and
' clsTmems does the same for the whole company at once. clsTmems serves the grid query, refuses
' undefined or duplicate pairs before an add, and fills MNew from import columns after GetNewItem
' creates it.
Imports GenSubs
Imports System.Data.OleDb
Imports SW = System.Windows

<Serializable> Public Class clsTmem : Inherits clsItem
    Public TeamTitle As String = "", TeamType As String = ""
    Public Members As New ArrayList
    Dim I, NRows, IPos As Integer
    Dim Sql As String
    Public bAdded As Boolean
    Public Emp As clsEmployee
    Public Team As clsTeam

    Public Sub New()
        ItemID = 0 : DIDfld = "TmemDID"
    End Sub

    ''' <summary>
    ''' G2 is ByRef, so when it is Nothing the caller's own variable receives the new membership.
    ''' </summary>
    Public Sub CopyTmem(ByRef G2 As clsTmem)
        If G2 Is Nothing Then G2 = New clsTmem
        G2.ItemID = ItemID : G2.DID = DID : G2.TeamTitle = TeamTitle : G2.TeamType = TeamType : G2.bInGrid = bInGrid : G2.bAdded = bAdded
        G2.Emp = Emp : G2.Team = Team
    End Sub
    ''' <summary>
    ''' An unsaved membership (ItemID 0) shows as "(new)" even when its team and employee are
    ''' already set.
    ''' </summary>
    Public Overrides ReadOnly Property Text As String
        Get
            If ItemID = 0 Then
                Return "(new)"
            Else
                Return TextA
            End If
        End Get
    End Property
    Public Overrides ReadOnly Property TextA As String
        Get
            ' Team text "Team1" and employee text "Emp1" give "Team1: Emp1".
            If (Team IsNot Nothing) And (Emp IsNot Nothing) Then Return Team.Text & ": " & Emp.Text
            Return "Undefined"
        End Get
    End Property
    ' Empty unless both the team and the employee are set with nonzero IDs, as IsOkToAddtoDB asks: an import does not add it.
    Public Overrides ReadOnly Property TextARaw As String
        Get
            If Emp Is Nothing OrElse Emp.ID = 0 OrElse Team Is Nothing OrElse Team.ID = 0 Then Return ""
            Return TextA
        End Get
    End Property
    Public ReadOnly Property ShortText As String
        Get
            If ItemID = 0 Then
                Return "(new)"
            Else
                Return Text
            End If
        End Get
    End Property
    ''' <summary>
    ''' With bNextDID the DID is taken before the SQL is built, so the insert carries it. The new
    ''' ItemID is then read back by team and employee through GetItemIDFromDBSql, which depends on
    ''' IsOkToAddtoDB having refused duplicate pairs. A missing Team or Emp throws inside the Try,
    ''' so the error is shown and False returned.
    ''' </summary>
    Public Overrides Function AddtoDB(ByVal bNotify As Boolean, ByVal bNextDID As Boolean) As Boolean
        If clsGlobals.NoWrite() Then Return False
        Try
            If bNextDID = True Then DID = NextDID()
            Dim Sql As String = AddtoDBSql()
            clsGlobals.Dbo.GenNonQuerySql(Sql) : ItemID = GetItemIDFromDB() : SetReloadFlags("A")
        Catch ex As Exception
            MessageBox.Show("Error updating Item: " & Text & vbCrLf & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Public Overrides Function AddtoDBSql() As String
        Return "Insert into WS_TeamMems (Cmp_ID,DID,Team_ID,Employee_ID) values (" & clsGlobals.Cmp_ID.ToString & _
            "," & DID.ToString & "," & Team.ItemID.ToString & "," & Emp.ItemID.ToString & ")"
    End Function

    ''' <summary>
    ''' Only the team and employee change; the stored DID stays as it is.
    ''' </summary>
    Public Overrides Function SavetoDBSql() As String
        Return "Update WS_TeamMems Set Team_ID=" & Team.ItemID.ToString & _
                ",Employee_ID=" & Emp.ItemID.ToString & " where TeamMem_ID=" & ItemID
    End Function

    Public Overrides Function SavetoDB() As Boolean
        If clsGlobals.NoWrite() Then Return False
        ' Team and Emp must both be set before this call, because the SQL is built outside the
        ' Try.
        Dim Sql As String = SavetoDBSql()
        Try
            clsGlobals.Dbo.GenNonQuerySql(Sql) : SetReloadFlags("S")
        Catch ex As Exception
            MessageBox.Show("Error updating Item: " & Text & vbCrLf & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' With bAsk False the removal is approved without a prompt; an exception counts as a refusal.
    ''' </summary>
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim R As Boolean = True
        Try
            If bAsk = True Then
                R = MessageBox.Show("Delete Team Membership: " & Text & "?", "Delete Team Membership?", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            Else
                R = True
            End If
            Return R
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Overrides Function RemoveFromDB() As Boolean
        If clsGlobals.NoWrite() Then Return False
        Try
            Dim Sql As String = "Delete from WS_TeamMems where TeamMem_ID=" & ItemID
            clsGlobals.Dbo.GenNonQuerySql(Sql)
            ' An employee whose PrimaryTeam_ID is this team loses that primary team both in the
            ' database and in the in-memory Emp, so the two stay alike.
            If (Emp IsNot Nothing) And (Team IsNot Nothing) Then
                Sql = "Select * from WS_Employees where Employee_ID=" & Emp.ItemID.ToString & " and PrimaryTeam_ID=" & Team.ItemID.ToString
                Dr = clsGlobals.Dbo.GenGetReader(Sql)
                ' HasRows is read into a local before Close, since a closed reader can no longer
                ' answer it.
                Dim bHasRows As Boolean = Dr.HasRows : Dr.Close()
                If bHasRows = True Then
                    Sql = "Update WS_Employees Set PrimaryTeam_ID=0 where Employee_ID=" & Emp.ItemID.ToString
                    clsGlobals.Dbo.GenNonQuerySql(Sql)
                    Emp.PrimaryTeam_ID = 0
                End If
            End If
            SetReloadFlags("D")
        Catch ex As Exception
            MessageBox.Show("Error deleting Item: " & Text & " ." & vbCrLf & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Public Overrides Function GetFldsFromDBSql() As String
        Return "Select * from WS_TeamMems "
    End Function

    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() & " where TeamMem_ID=" & ItemID
    End Function
    Public Overrides Function GetItemIDFromDBSql() As String
        Return "Select TeamMem_ID From WS_TeamMems Where Team_ID=" & Team.ItemID.ToString & " and Employee_ID=" & Emp.ItemID.ToString
    End Function
    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints is appended right after the company filter, so it has to be empty or start
        ' with its own " and" clause.
        Return GetFldsFromDBSql() & " Where Cmp_ID=" & clsGlobals.Cmp_ID.ToString & Constraints & " Order by TeamMem_ID "
    End Function

    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)
        ' Null DID, Team_ID or Employee_ID columns leave the current values as they were; Team and
        ' Emp come from the shared lists keyed by the raw column value.
        ItemID = CInt(Rw.Item("TeamMem_ID")) : ItemText = ""
        If IsDBNull(Rw.Item("DID")) = False Then DID = CInt(Rw.Item("DID"))
        If IsDBNull(Rw.Item("Team_ID")) = False Then Team = XTeams.oItems(Rw.Item("Team_ID"))
        If IsDBNull(Rw.Item("Employee_ID")) = False Then Emp = XEmployees.oItems(Rw.Item("Employee_ID"))
    End Sub

    Public Overrides Function GetItemTextFromDBSql() As String
        ' A missing employee or team puts -1 into the filter in place of its ID.
        Dim SEmpID As String = "-1", STeamID As String = "-1"
        If Emp IsNot Nothing Then SEmpID = Emp.ID.ToString
        If Team IsNot Nothing Then STeamID = Team.ID.ToString
        Return GetFldsFromDBSql() & " Where Cmp_ID=" & clsGlobals.Cmp_ID.ToString & " and Employee_ID=" & SEmpID & " and Team_ID=" & STeamID
    End Function
    Public Overrides Sub Show(ByVal TeamID As Integer)
        ' A team list holding one entry or fewer counts as having no teams.
        If XTeams.oItems.Count <= 1 Then
            MessageBox.Show("No possible Team Memberships exist because no Teams are currently defined.", _
                 "No Teams Exist", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Any earlier form is disposed and a fresh one built; bLoaded stays False while Setup
        ' runs.
        If frmTmem IsNot Nothing Then frmTmem.Dispose()
        frmTmem = New formTeamAddEdit
        frmTmem.bLoaded = False : frmTmem.WindowState = FormWindowState.Normal : frmTmem.Setup() : frmTmem.bLoaded = True
        ' The All List grid passes the membership's ID: its team is the one to show.
        If ItemID > 0 AndAlso XTmems.oItems.Contains(ItemID) Then TeamID = CType(XTmems.oItems(ItemID), clsTmem).Team.ItemID
        frmTmem.ShowItem = TeamID
        frmTmem.ShowDialog()
    End Sub
End Class

Public Class clsTmems : Inherits clsItems
    Dim M As clsTmem
    Public MNew As clsTmem
    Sub New()
        ListName = "Team Memberships"
    End Sub
    ''' <summary>
    ''' SetFieldValue writes into MNew, so this has to run first for each imported row.
    ''' </summary>
    Public Overrides Function GetNewItem() As clsItem
        MNew = GetItemOfType()
        INew = MNew : Return MNew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return New clsTmem
    End Function
    Public Overrides Function DBSql(ByVal Db As WSCode.clsDbo) As String
        ' TeamLead reads 'None' when the team has no lead row, through the database-specific
        ' Sqliif and SqlIsNull helpers; names read "Lastname, Firstname".
        Dim S1 As String = "Select M.TeamMem_ID, M.DID, T.TeamTitle, T.TeamType, " & Db.Sqliif(Db.SqlIsNull("TL.Employee_ID"), "'None'", "(TL.Lastname + ', '+ TL.Firstname)") & " as TeamLead, " & _
          "(E.Lastname + ', '+ E.Firstname) as Employee "
        Dim S2 As String = "from (((WS_TeamMems M left join WS_Teams T on M.Team_ID=T.Team_ID) Left join WS_Employees E on E.Employee_ID=M.Employee_ID) left join WS_Employees TL on T.TeamLead_ID=TL.Employee_ID) "
        Dim S3 As String = "Where TeamMem_ID <> 0 And M.Cmp_ID = " & clsGlobals.Cmp_ID2.ToString
        Dim S4 As String = " Order by TeamTitle, TeamMem_ID "
        Return S1 & S2 & S3 & S4
    End Function
    Public Overrides Function DeleteAllItems() As Boolean
        If clsGlobals.NoWrite() Then Return False
        clsGlobals.Dbo.GenNonQuerySql("Delete from WS_TeamMems Where Cmp_ID=" & clsGlobals.Cmp_ID.ToString)
        ' With every membership gone, all of the company's employees are reset to primary team 0
        ' before the list is reloaded.
        Dim Sq As String = "Update WS_Employees Set PrimaryTeam_ID=0 Where Cmp_ID=" & clsGlobals.Cmp_ID.ToString : clsGlobals.Dbo.GenNonQuerySql(Sq)
        GetItemsFromDB() : oItem.SetReloadFlags("D") : Return True
    End Function
    Public Overrides Function IsOkToAddtoDB(ByRef Item As clsItem, ByRef Msg As String) As Boolean
        ' An exception ends in the empty Catch, and the function then returns False, the Boolean
        ' default.
        Try
            Dim OkToAdd As Boolean = True, M2 As clsTmem, M As clsTmem = Item
            ' Messages are appended to Msg, so several refusals can be reported together.
            If M.Emp Is Nothing OrElse M.Emp.ID = 0 OrElse M.Team Is Nothing OrElse M.Team.ID = 0 Then _
                Msg &= "Team Membership: " & M.Text & " is not defined." & vbCrLf : Return False
            ' The same team and employee on another item is a duplicate. For example, a new item
            ' (ID 0) for team 3 and employee 7 clashes with stored item 12 holding team 3 and
            ' employee 7, while editing item 12 itself passes because equal IDs are skipped.
            For Each DE As DictionaryEntry In oItems
                M2 = DE.Value
                If M2.Team IsNot Nothing AndAlso M2.Emp IsNot Nothing AndAlso M2.Team.ID = M.Team.ID AndAlso M2.Emp.ID = M.Emp.ID And (Not M2.ID = M.ID) Then _
                   Msg &= "Team Membership: " & M.Text & "  already exists." & vbCrLf : OkToAdd = False : Exit For
            Next
            If OkToAdd = True And Item.TextA = "(new)" Then Msg &= "Item Name cannot be '(new)'." : OkToAdd = False
            Return OkToAdd
        Catch e As Exception
        End Try

    End Function

    Public Overrides Sub SetCols()
        ' An upper bound of 5 gives six slots, 0 to 5, named after the columns DBSql returns.
        NImpCols = 5 : ReDim ImpColNames(NImpCols) : ReDim ImpColLoc(NImpCols)
        ImpColNames(0) = "TeamMem_ID" : ImpColNames(1) = "TeamTitle" : ImpColNames(2) = "TeamType"
        ImpColNames(3) = "TeamLead" : ImpColNames(4) = "Employee" : ImpColNames(5) = "DID"
    End Sub

    Public Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Try
            ' An empty cell is skipped and counts as success; column 0 (TeamMem_ID) has no case,
            ' so imported IDs are never used.
            If tmp.Length = 0 Then Return True
            Select Case j
                ' The type and lead columns below change the team this lookup sets, so they reach
                ' a team only when one was found.
                Case 1 : MNew.TeamTitle = tmp : XTeams.FindItemWithText(tmp, MNew.Team)
                Case 2 : MNew.TeamType = tmp : If MNew.Team IsNot Nothing Then MNew.Team.TeamType = tmp Else
                ' A lead written as "none" in any letter case is skipped; otherwise the ItemID
                ' that clsGlobals.FindAddEmployee returns becomes the team's TeamLead_ID.
                Case 3 : If tmp.Length > 0 And tmp.ToLower <> "none" Then E = clsGlobals.FindAddEmployee(tmp, ISplitType) : If MNew.Team IsNot Nothing Then MNew.Team.TeamLead_ID = E.ItemID Else
                Case 4 : If tmp.Length > 0 And tmp.ToLower <> "none" Then E = clsGlobals.FindAddEmployee(tmp, ISplitType) : MNew.Emp = E Else
                ' A non-numeric DID throws into the Catch, where the user chooses to go on (True)
                ' or stop the import (False).
                Case 5 : MNew.DID = CInt(tmp)
            End Select
        Catch ex As Exception
            If MessageBox.Show("Import Problem: " & ex.Message & vbCrLf & vbCrLf & "Do you want to continue the Importing " & ListName & "?", _
               "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return False
        End Try
        Return True
    End Function
End Class
