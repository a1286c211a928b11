''' <summary>
''' Represents one team of a company, with its title, type, lead employee ID and display ID, stored
''' in WS_Teams, with its members kept in WS_TeamMems. GetData loads a row and then GetEmps fills
''' Members from the already loaded employees. AddtoDB and SavetoDB write the team row first and
''' then PutEmps rewrites every member row. Successful writes call SetReloadFlags with A, S or D,
''' and Show opens the team edit dialog.
''' </summary>
<Serializable()> _
Public Class clsTeam : Inherits clsItem

    Public TeamLead_ID As Integer = 0
    Public TeamTitle As String = ""
    Public TeamType As String = ""

    Public Members As New ArrayList 'clsEmployee
    Private I, NRows, IPos As Integer
    Private Sql As String
    Public bAdded As Boolean

    Sub New()
        ItemID = 0
        DIDfld = "TeamDID"
    End Sub

    ''' <summary>
    ''' When G2 is Nothing, a new team is created and handed back through ByRef. Members is assigned
    ''' by reference, so both teams share one ArrayList, and a member change in either team shows in
    ''' both.
    ''' </summary>
    Public Sub CopyTeam(ByRef G2 As clsTeam)
        If G2 Is Nothing Then G2 = New clsTeam
        G2.ItemID = ItemID
        G2.DID = DID
        G2.TeamLead_ID = TeamLead_ID
        G2.TeamTitle = TeamTitle
        G2.TeamType = TeamType
        G2.bInGrid = bInGrid
        G2.bAdded = bAdded

        G2.Members = Members
    End Sub

    Public Overrides ReadOnly Property Text() As String
        Get
            If ItemID = 0 Then Return "(new)" Else Return TextA
        End Get
    End Property
    Public Overrides ReadOnly Property TextA() As String
        Get
            Return TeamTitle
        End Get
    End Property
    Public ReadOnly Property ShortText() As String
        Get
            If ItemID = 0 Then Return "(new)" Else Return TeamTitle
        End Get
    End Property

    Public Overrides Function AddtoDB(ByVal bNotify As Boolean, ByVal bNextDID As Boolean) As Boolean
        Dim Sql As String

        If NoWrite() Then Return False
        Try
            ' The insert is followed by a lookup whose SQL matches TeamTitle and Cmp_ID. This
            ' makes ItemID known before PutEmps writes member rows keyed to it.
            If bNextDID Then DID = NextDID()

            Sql = AddtoDBSql()
            clsGlobals.Dbo.GenNonQuerySql(Sql)

            ItemID = GetItemIDFromDB()

            PutEmps()
     
            SetReloadFlags("A")
        Catch ex As Exception
            MessageBox.Show("Error updating Item: " + Text + vbCrLf + ex.Message)
            Return False
        End Try
        Return True

    End Function
    Public Overrides Function AddtoDBSql() As String
        ' Single quotes are doubled for SQL, so a title of O'Neil Crew is written as 'O''Neil
        ' Crew'.
        Return "Insert into WS_Teams (Cmp_ID,DID,TeamLead_ID,TeamTitle,TeamType) values (" & Cmp_ID.ToString & "," & DID.ToString & "," & TeamLead_ID & ",'" & Replace(TeamTitle, "'", "''") & "','" & Replace(TeamType, "'", "''") & "')"
    End Function
    Public Overrides Function SavetoDBSql() As String
        Return "Update WS_Teams Set DID=" & DID.ToString & ",TeamLead_ID=" & TeamLead_ID & ",TeamTitle='" & Replace(TeamTitle, "'", "''") & "',TeamType='" & Replace(TeamType, "'", "''") & "' where Team_ID=" & ItemID
    End Function
    Public Overrides Function SavetoDB() As Boolean
        Dim Sql As String

        ' Exit Function leaves the Boolean result at its default, so a blocked write returns
        ' False, as does an error below.
        If NoWrite() Then Exit Function
        Sql = SavetoDBSql()
        Try
            clsGlobals.Dbo.GenNonQuerySql(Sql)

            PutEmps()

            SetReloadFlags("S")
        Catch ex As Exception
            MessageBox.Show("Error updating Item: " + Text + vbCrLf + ex.Message)
            Exit Function
        End Try
        Return True
    End Function

    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean

        Dim rtn As Boolean = True

        Try
            If bAsk Then
                rtn = MessageBox.Show("Delete Team: " + Text + "?", "Delete Team?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
            Else
                rtn = True
            End If
            IsOkToRemoveFromDB = rtn
        Catch ex As Exception
            Return False
        End Try

    End Function
    Public Overrides Function RemoveFromDB() As Boolean
        Dim Sql As String

        If NoWrite() Then Exit Function
        Try
            ' Besides the team row, its member rows are deleted. Any employee primary team or job
            ' that points at the team is reset to 0.
            Sql = "Delete from WS_Teams where Team_ID=" & ItemID
            clsGlobals.Dbo.GenNonQuerySql(Sql)

            Sql = "Delete from WS_TeamMems where Team_ID=" & ItemID
            clsGlobals.Dbo.GenNonQuerySql(Sql)

            Sql = "Update WS_Employees Set PrimaryTeam_ID=0 where PrimaryTeam_ID=" & ItemID
            clsGlobals.Dbo.GenNonQuerySql(Sql)

            Sql = "Update WS_Jobs Set Team_ID=0 where Team_ID=" & ItemID
            clsGlobals.Dbo.GenNonQuerySql(Sql)

            SetReloadFlags("D")
        Catch ex As Exception
            MessageBox.Show("Error deleting Item: " + Text + " ." + vbCrLf + ex.Message)
            Exit Function
        End Try
        Return True
    End Function

    Public Overrides Function GetFldsFromDBSql() As String
        Return "Select * from WS_Teams "
    End Function
    Public Overrides Function GetItemFromDBSql() As String
        Return Me.GetFldsFromDBSql & " where Team_ID=" & ItemID
    End Function
    Public Overrides Function GetItemIDFromDBSql() As String
        Return "Select Team_ID From WS_Teams Where TeamTitle='" & Replace(TeamTitle, "'", "''") & "'" & " " & " and Cmp_ID=" & Cmp_ID.ToString
    End Function
    Public Overrides Function GetItemsFromDBSql() As String
        Return GetFldsFromDBSql() & " Where Cmp_ID=" & Cmp_ID.ToString & Constraints & " Order by TeamTitle "
    End Function
    Public Overrides Sub GetData(ByVal Rw As OleDbDataReader)

        ItemID = CInt(Rw("Team_ID"))
        ' Every field is reset before reading, so a DBNull column keeps its default and not a
        ' value from a row loaded earlier. Members gets a fresh list because GetEmps only appends.
        ItemText = ""
        TeamLead_ID = 0
        TeamTitle = ""
        TeamType = ""
        Members = New ArrayList

        If Not IsDBNull(Rw("DID")) Then DID = CInt(Rw("DID"))
        If Not IsDBNull(Rw("TeamLead_ID")) Then TeamLead_ID = CInt(Rw("TeamLead_ID"))
        If Not IsDBNull(Rw("TeamTitle")) Then TeamTitle = CStr(Rw("TeamTitle"))
        If Not IsDBNull(Rw("TeamType")) Then TeamType = CStr(Rw("TeamType"))

        GetEmps()

    End Sub
    Public Sub GetEmps()
        ' get team employees

        Sql = "Select * from WS_TeamMems Where Team_ID=" & ItemID
        Dr = clsGlobals.Dbo.GenGetReader(Sql)
        Do While Dr.Read
            Dim EmpID As Integer = CInt(Dr("Employee_ID"))
            ' Member rows whose employee is not in clsGlobals.XEmployees are skipped, so employees
            ' need to be loaded before teams or those members are dropped.
            If clsGlobals.XEmployees.oItems.Contains(EmpID) Then
                clsGlobals.E = clsGlobals.XEmployees.oItems(EmpID)
                Members.Add(clsGlobals.E)
            End If
        Loop
        Dr.Close()

    End Sub
    Public Sub PutEmps()
        'save team employees

        Sql = "Delete from WS_TeamMems Where Team_ID=" & ItemID
        clsGlobals.Dbo.GenNonQuerySql(Sql)
        ' The shared clsGlobals.E and clsGlobals.M act as loop variables, so after the loop they
        ' hold the last member and its membership.
        For Each clsGlobals.E In Members
            clsGlobals.M = New clsTmem
            clsGlobals.M.Team = Me
            clsGlobals.M.Emp = clsGlobals.E
            clsGlobals.M.AddtoDB(False, True)
        Next
    End Sub
    Public Overrides Function GetItemTextFromDBSql() As String
        ' Both sides are upper-cased so the title match ignores case.
        Return Me.GetFldsFromDBSql & " Where Cmp_ID=" & Cmp_ID.ToString & " and " & clsGlobals.Dbo.SqlUpper & "(TeamTitle)='" & Replace(ItemText.ToUpper, "'", "''") & "' "
    End Function

    Public Overrides Sub Show(ByVal TeamID As Integer)


        ' A fresh dialog is built each time, and ShowDialog blocks until the user closes it.
        If clsGlobals.frmTeam IsNot Nothing Then clsGlobals.frmTeam.Dispose()
        clsGlobals.frmTeam = New formTeamAddEdit

        clsGlobals.frmTeam.bLoaded = False

        clsGlobals.frmTeam.WindowState = FormWindowState.Normal
        clsGlobals.frmTeam.Setup()
        clsGlobals.frmTeam.bLoaded = True

        clsGlobals.frmTeam.ShowItem = TeamID
        clsGlobals.frmTeam.ShowDialog()
    End Sub
End Class
