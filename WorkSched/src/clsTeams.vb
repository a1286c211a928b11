''' <summary>
''' Manages the company's collection of teams. It covers bulk deletion, duplicate checks before
''' adding, the column layout and per-field handling for importing teams, the SQL for the team grid,
''' and removing a team along with its membership entries. During an import, GetNewItem creates the
''' team that SetFieldValue then fills one column at a time through TNew.
''' </summary>
Public Class clsTeams : Inherits clsItems

    Private Const FIRST_COL As Integer = 0
    Private T As clsTeam
    Public TNew As clsTeam

    Public Sub New()
        ListName = "Teams"
    End Sub

    Public Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then Exit Function

        ' All team and membership rows of the company are deleted, and references from employees
        ' and jobs are reset to 0. The list is then reloaded.
        clsGlobals.Dbo.GenNonQuerySql("Delete from WS_Teams Where Cmp_ID=" & Cmp_ID.ToString)
        clsGlobals.Dbo.GenNonQuerySql("Delete from WS_TeamMems Where Cmp_ID=" & Cmp_ID.ToString)

        clsGlobals.Sql = "Update WS_Employees Set PrimaryTeam_ID=0 where Cmp_ID=" & Cmp_ID.ToString
        clsGlobals.Dbo.GenNonQuerySql(clsGlobals.Sql)

        clsGlobals.Sql = "Update WS_Jobs Set Team_ID=0 where Cmp_ID=" & Cmp_ID.ToString
        clsGlobals.Dbo.GenNonQuerySql(clsGlobals.Sql)

        GetItemsFromDB()
        oItem.SetReloadFlags("D")

        Return True
    End Function
    Public Overrides Function IsOkToAddtoDB(ByRef Item As clsItem, ByRef Msg As String) As Boolean
        Dim ITeam As clsTeam
        Dim IOItem As clsTeam
        Dim OItem As DictionaryEntry

        IsOkToAddtoDB = True

        ITeam = Item
        ' A clash is a team with the same title but a different ID, so an existing team never
        ' collides with itself. A new team with ID 0 titled Alpha clashes with stored team 5
        ' titled Alpha.
        For Each OItem In oItems
            IOItem = OItem.Value
            If IOItem.TeamTitle = ITeam.TeamTitle And Not IOItem.ID = ITeam.ID Then
                Msg = Msg + "Team Title: " + ITeam.TeamTitle + "  already exists." + vbCrLf
                Return False
            End If
        Next

        ' Reaching this point means no clash was found. The name (new) is still refused because
        ' Text shows it for unsaved teams.
        If IsOkToAddtoDB = True And Item.TextA = "(new)" Then
            Msg = Msg + "Item Name cannot be '(new)'."
            Return False
        End If

    End Function

    Public Overrides Sub SetCols()
        ' NImpCols is the last index, so ReDim makes five slots, 0 to 4, one for each name below.
        NImpCols = 4
        ReDim ImpColNames(NImpCols), ImpColLoc(NImpCols)

        ImpColNames(FIRST_COL) = "Team_ID"
        ImpColNames(FIRST_COL + 1) = "TeamTitle"
        ImpColNames(FIRST_COL + 2) = "TeamType"
        ImpColNames(FIRST_COL + 3) = "TeamLead"
        ImpColNames(FIRST_COL + 4) = "DID"
    End Sub

    Public Overrides Function GetNewItem() As clsItem
        TNew = GetItemOfType()
        INew = TNew
        Return TNew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return New clsTeam
    End Function
    Public Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Try
            ' An empty cell keeps the field at its default and counts as success. Column 0,
            ' Team_ID, has no case and is ignored.
            If tmp.Length = 0 Then
                Return True
            End If

            Select Case j
                Case FIRST_COL + 1 'TeamTitle
                    TNew.TeamTitle = tmp
                Case FIRST_COL + 2 ' Team Type
                    TNew.TeamType = tmp

                Case FIRST_COL + 3 'TeamLead
                    If tmp.Length > 0 Then
                        ' The lead name is resolved through clsGlobals.FindAddEmployee using
                        ' ISplitType, and only the resulting ItemID is stored.
                        clsGlobals.E = clsGlobals.FindAddEmployee(tmp, ISplitType)
                        TNew.TeamLead_ID = clsGlobals.E.ItemID
                    End If

                Case FIRST_COL + 4 'DID
                    TNew.DID = tmp
            End Select


        Catch ex As Exception
            ' After any failure the user chooses: No returns False, and Yes falls through to
            ' return True.
            If MessageBox.Show("Import Problem: " & ex.Message & vbCrLf & vbCrLf & "Do you want to continue the Importing " & ListName & "?", "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End Try
        Return True
    End Function
    Public Overrides Function DBSql(ByVal Db As WSCode.clsDbo) As String
        Dim Cols, TblsJoins, Constraints, Sort As String

        ' The left join keeps teams that have no lead; for those the SqlIsNull test gives a blank
        ' TeamLead, and for the rest it gives Lastname, Firstname.
        Cols = "Select T.Team_ID, T.DID, T.TeamTitle, T.TeamType, " _
        & Db.Sqliif(Db.SqlIsNull("E.Employee_ID"), "' '", "(E.Lastname + ', '+ E.Firstname)") + " as TeamLead "

        TblsJoins = "from WS_Teams T left join WS_Employees E on T.TeamLead_ID=E.Employee_ID "

        Constraints = "Where Team_ID <> 0 " _
            & " and T.Cmp_ID=" & Cmp_ID2.ToString & " "

        Sort = "Order by TeamTitle"

        Return Cols & TblsJoins & Constraints & Sort

    End Function

    Public Overrides Function Remove(ByVal ID As Integer) As Boolean
        Dim Tmems As New ArrayList
        Dim DItem As clsTeam
        Dim item As DictionaryEntry
        If NoWrite() Then Exit Function
        Try
            If oItems.Contains(ID) Then
                DItem = oItems(ID)
                ' Matching membership IDs are collected first and removed in a second loop,
                ' because removing entries from XTmems.oItems while enumerating it would break the
                ' enumeration.
                For Each item In clsGlobals.XTmems.oItems
                    clsGlobals.M = item.Value
                    ' first delete anything that uses this Team_ID 
                    If clsGlobals.M.ID > 0 And Not clsGlobals.M.Team Is Nothing Then
                        If clsGlobals.M.Team.ID = DItem.ID Then Tmems.Add(clsGlobals.M.ID)
                    End If
                Next
                For Each ID In Tmems
                    clsGlobals.XTmems.Remove(ID)
                Next

                MyBase.Remove(DItem)
            End If
        Catch ex As Exception
            MessageBox.Show("Error deleting Team: " + ID.ToString + vbCrLf + ex.Message)
            Exit Function
        End Try
        Return True
    End Function

End Class
