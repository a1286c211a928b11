' Imports employee records together with their unavailable days, and creates teams on demand from
' each employee's primary team title. Import opens the source and walks its records. For each one
' it gets a fresh employee from GetNewItem and passes every located column through SetFieldValue,
' which writes into ENew and places the source employee ID in IDinDb2. For an Access source,
' AddUnAvailableDays then uses that ID to attach the employee's days before AddItem stores the
' record. Because column 0 is handled first, IDinDb2 is set before the days are read.
Option Explicit On
Imports WSCode
Imports WSCode.clsDbo
Imports GenSubs
Public Class clsEmployees : Inherits clsItems
    Private E As clsEmployee = Nothing
    Public ENew As clsEmployee
    ''' <summary>
    ''' Counters and messages handed to XTeams.AddItem when the import creates teams; nothing here
    ''' resets them between imports.
    ''' </summary>
    Dim NTeamsAlreadyExist, NTeamsAdded As Integer
    Dim TeamAddMess As String = ""
    Dim MessTeamsAdded As String = ""

    Public Sub New()
        ListName = "Employees"
        LimMax = 10
        SetCols()
    End Sub
    ''' <summary>
    ''' Same lookup pattern as the customer list: if ID is missing, ENew keeps its earlier object.
    ''' Internet privilege, password and available time come from preferences.
    ''' </summary>
    Public Overrides Sub SetNewRecordDefaults(ByVal ID As Integer)
        'Setup default values for a new record
        If oItems.Contains(ID) Then
            ENew = DirectCast(oItems.Item(ID), clsEmployee)
        End If
        If Not ENew Is Nothing Then
            ENew.Firstname = "(new)"
            ENew.State = DBPrefs.gState
            ENew.InternetDisplayPrivilege = DBPrefs.IDefRefIDPriv
            ENew.Password = DBPrefs.strDefRefIntPassword
            ENew.TimeAvailable = strDefTimeAvailable
        End If
    End Sub
#Region "Import-Specific Routines"
    Public Overrides Sub SetCols()
        ' Highest index, so 26 names fill slots 0 through 25. Index 21 is the image column that
        ' Import and SetFieldValue treat specially, so the order must stay in step with both.
        NImpCols = 25
        ReDim ImpColNames(NImpCols)
        ReDim ImpColLoc(NImpCols)
        ImpColNames(0) = "Employee_ID"
        ImpColNames(1) = "Firstname"
        ImpColNames(2) = "Lastname"
        ImpColNames(3) = "StreetAddr"
        ImpColNames(4) = "City"
        ImpColNames(5) = "State"
        ImpColNames(6) = "Zip"
        ImpColNames(7) = "Homephone"
        ImpColNames(8) = "WorkPhone"
        ImpColNames(9) = "CellPhone"
        ImpColNames(10) = "StartDate"
        ImpColNames(11) = "ActiveFlag"
        ImpColNames(12) = "Class"
        ImpColNames(13) = "DuesPaid"
        ImpColNames(14) = "FeesOwed"
        ImpColNames(15) = "FeesDue"
        ImpColNames(16) = "MeetingsAttended"
        ImpColNames(17) = "Email"
        ImpColNames(18) = "InternetDisplayPrivilege"
        ImpColNames(19) = "InternetPassword"
        ImpColNames(20) = "TimeAvailable"
        ImpColNames(21) = "Image_Content"
        ImpColNames(22) = "HourlyRate"
        ImpColNames(23) = "LastLoginDate"
        ImpColNames(24) = "PrimaryTeam"
        ImpColNames(25) = "DID"
    End Sub
    ''' <summary>
    ''' Deletes this company's employees and also its unavailable days, assignments and team
    ''' memberships, so no rows are left pointing at removed employees; then it reloads the list.
    ''' </summary>
    Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then Return False
        Dbo.GenNonQuerySql("Delete from WS_Employees Where Cmp_ID=" & clsGlobals.Cmp_ID.ToString)
        Dbo.GenNonQuerySql("Delete from WS_UnAvailableDays Where Cmp_ID=" & clsGlobals.Cmp_ID.ToString)
        Dbo.GenNonQuerySql("Delete from WS_Assignments Where Cmp_ID=" & clsGlobals.Cmp_ID.ToString)
        Dbo.GenNonQuerySql("Delete from WS_TeamMems Where Cmp_ID=" & clsGlobals.Cmp_ID.ToString)
        GetItemsFromDB()
        oItem.SetReloadFlags("D")
        Return True
    End Function
    Public Overrides Function GetNewItem() As clsItem
        ' Set all properties of a new item
        ENew = DirectCast(GetItemOfType(), clsEmployee)
        INew = ENew
        Return ENew
    End Function
    ' Stubs to create a clsEmployee
    Overloads Overrides Function GetItemOfType() As clsItem
        Return New clsEmployee
    End Function
    Overrides Function DBSql(ByVal Db As clsDbo) As String
        ' The left join keeps employees that have no team. Sqliif yields '' when PrimaryTeam_ID is
        ' 0 and the team title otherwise, under the alias PrimaryTeam, which matches import column
        ' 24.
        Return "Select E.*," & Db.Sqliif("E.PrimaryTeam_ID=0", "''", "T.TeamTitle") _
        & " as " & "PrimaryTeam" & " from WS_Employees E left join WS_Teams T on E.PrimaryTeam_ID=T.Team_ID Where E.Cmp_ID=" & Cmp_ID2.ToString
    End Function
    Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        'Set Field value for item.
        Dim ms As New IO.MemoryStream
        Try
            ' Empty values are skipped except for column 21, whose bytes come from InputRow rather
            ' than from tmp.
            If tmp.Length = 0 And j <> 21 Then Return True
            Select Case j
                ' Passes the source employee ID back through IDinDb2, which Import later hands to
                ' AddUnAvailableDays.
                Case 0 : IDinDb2 = CInt(tmp)
                Case 1 : ENew.Firstname = tmp
                Case 2 : ENew.Lastname = tmp
                Case 3 : ENew.StreetAddr = tmp
                Case 4 : ENew.City = tmp
                Case 5 : ENew.State = tmp
                Case 6 : ENew.Zip = tmp
                Case 7 : ENew.HomePhone = tmp
                Case 8 : ENew.WorkPhone = tmp
                Case 9 : ENew.CellPhone = tmp
                Case 10 : ENew.StartDate = CDate(tmp)
                Case 11 : ENew.ActiveFlag = tmp
                Case 12 : ENew.Clss = tmp
                Case 13 : ENew.DuesPaid = tmp
                Case 14 : ENew.FeesOwed = CDbl(tmp)
                Case 15 : ENew.FeesDue = CDbl(tmp)
                Case 16 : ENew.MeetingsAttended = CInt(tmp)
                Case 17 : ENew.Email = tmp
                Case 18 : ENew.InternetDisplayPrivilege = CInt(tmp)
                Case 19 : ENew.Password = tmp
                Case 20 : ENew.TimeAvailable = tmp
                Case 21 '  Blob
                    ' Image bytes are read only from an Access source and only when the cell is
                    ' not NULL; a cell that is not a byte array makes DirectCast throw, and the
                    ' user is asked whether to continue.
                    If ImpDataSrc = DSrc.AccessSS AndAlso Not InputRow(ImpColLoc(j)) Is System.DBNull.Value Then
                        ENew.Image_Bytes = DirectCast(InputRow(ImpColLoc(j)), Byte())
                        If ENew.Image_Bytes.Length > 0 Then
                            ms = New IO.MemoryStream(ENew.Image_Bytes.Length)
                            ms.Write(ENew.Image_Bytes, 0, ENew.Image_Bytes.Length)
                        End If
                    End If
                Case 22 : ENew.HourlyRate = Convert.ToDouble(tmp)
                ' An unparseable login date is skipped silently, unlike StartDate, where CDate
                ' throws and leads to the continue prompt.
                Case 23 : If IsDate(tmp) Then ENew.LastLoginDate = CDate(tmp)
                Case 24
                    ' New (Team table)
                    If tmp.Length > 0 Then
                        ' Looks up an existing team with this title in XTeams; a title that is not
                        ' found creates a new team, and ENew takes T.ID in either case.
                        If Not XTeams.FindItemWithText(tmp, T) Then
                            'Add New Team
                            T = New clsTeam
                            T.TeamTitle = tmp
                            ' A team made here has no DID in the source: it takes the next team DID.
                            XTeams.bCreateNextDIDs = True
                            XTeams.AddItem(T, NTeamsAlreadyExist, TeamAddMess, NTeamsAdded, MessTeamsAdded)
                        End If
                        ENew.PrimaryTeam_ID = T.ID
                    End If
                Case 25 : ENew.DID = CInt(tmp)
                Case Else
            End Select
        Catch ex As Exception
            If MessageBox.Show("Import Problem: " & ex.Message & ControlChars.CrLf &
               ControlChars.CrLf & "Do you want to continue the Importing " & ListName & "?",
              "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Return False
        End Try
        Return True
    End Function
    Overrides Function Import(ByRef bOpenDb2 As Boolean, ImpDS As DSrc) As Boolean
        Dim i As Integer
        Try
            ImpDataSrc = ImpDS
            If OpenSetupImpDSCols(bOpenDb2) = False Then Return False
            ' The import needs at least a Firstname or a Lastname column; index 0 alone is not
            ' enough.
            If ImpColLoc(1) > -1 Or ImpColLoc(2) > -1 Then
                Do While GetNextRecord(IRec)
                    INew = GetNewItem()

                    For i = 0 To NImpCols
                        If ImpColLoc(i) > -1 Then   'If datasource contains this field,
                            tmp = ""
                            If i <> 21 Then tmp = GetFieldValue(i)  'If not left-over Blob from previous read
                            ' A No answer in SetFieldValue ends the whole record loop, not just
                            ' this record; the import messages and database close still run.
                            If SetFieldValue(i, tmp, IDinDb2) = False Then Exit Do
                        End If
                    Next
                    ' Records with empty text are not added. The first 15 are listed, the 16th
                    ' adds "plus more...", and later ones are only counted.
                    If INew.TextARaw.Length > 0 Then
                        ' The unavailable days are attached to ENew first, so AddItem's AddtoDB
                        ' writes them with the new employee.
                        'Read UnAvailableDays table; Add UnAvailableDays of employee in db
                        If ImpDataSrc = DSrc.AccessSS Then AddUnAvailableDays(IDinDb2, ENew)
                        AddItem(INew, NAlreadyExist, MessItemsAlreadyExist, NAdded, MessItemsAdded) ' Set item and 'Add' it to list in memory
                    Else
                        NNotAdded += 1
                        If NNotAdded <= 15 Then
                            MessItemsNotAdded &= GetFirst3Columns()
                        ElseIf NNotAdded = 16 Then
                            MessItemsNotAdded &= "plus more..." & ControlChars.CrLf
                        End If
                    End If
                Loop
                ShowImportMessages()
            Else
                MessageBox.Show("Could not locate '" & ImpColNames(1) & "' or '" & ImpColNames(2) _
                                & "' columns.", "ID and First two Columns not found in Input.", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The source connection is closed before GetItemsFromDB reloads the list from the main
            ' database.
            If bOpenDb2 Then Dbo2.CloseDB()
            GetItemsFromDB()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If bOpenDb2 AndAlso Dbo2 IsNot Nothing Then Dbo2.CloseDB()
            Return False
        Finally
            ' A text source's reader is closed in Finally, so it is closed on success and on error
            ' alike.
            If ImpDataSrc = DSrc.Text AndAlso SR IsNot Nothing Then SR.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Reads every WS_UnAvailableDays row for the source employee ID from the import database. Rows
    ''' with a NULL date are skipped, and the partial-day flag and start and end times are optional.
    ''' Any error is swallowed, so the employee is still added with whatever days were read before
    ''' it.
    ''' </summary>
    Sub AddUnAvailableDays(ByRef IDinDb2 As Integer, ByRef ENew As clsEmployee)
        Dim UATmp As clsEmployee.clsUADay
        'Note - Input table contains list of Availibility by Date and Start/EndTime
        Try
            Dr = Dbo2.GenGetReader("Select * from WS_UnAvailableDays Where Employee_ID=" & IDinDb2.ToString)
            Do While Dr.Read 'Saves Other data as well as UnAvailableDay
                If Not IsDBNull(Dr!UnAvailableDay) Then
                    UATmp = New clsEmployee.clsUADay
                    UATmp.dtUADate = CDate(Dr!UnAvailableDay)
                    If Not IsDBNull(Dr!PartialDay) Then UATmp.IPartialDay = CInt(Dr!PartialDay)
                    If Not IsDBNull(Dr!StartTime) Then UATmp.dtStart = CDate(Dr!StartTime)
                    If Not IsDBNull(Dr!EndTime) Then UATmp.dtEnd = CDate(Dr!EndTime)
                    ENew.UnAvailableDays.Add(UATmp)
                End If
            Loop
            Dr.Close()
        Catch
        End Try
    End Sub
#End Region
End Class
