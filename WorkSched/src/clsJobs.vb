' Job list built on clsItems: it sets defaults for new jobs, deletes jobs together with their
' assignments, finds jobs by text or title, and supplies the grid SQL. Import runs through
' SetCols, which fixes the column names by index, and SetFieldValue, which writes each imported
' cell into JNew. Missing customers, sites and teams are created during import and kept in C, S
' and T between calls. Column order matters: customer (2) must come before site (3), start date
' (4) before start time (5), and end date (6) before end time (7).
Option Explicit On
Imports System.Data.OleDb

Public Class clsJobs
    Inherits clsItems

    Dim G As clsJob
    ''' <summary>
    ''' Target record for SetNewRecordDefaults and every SetFieldValue call; set by GetNewItem.
    ''' </summary>
    Public JNew As clsJob

    ''' <summary>
    ''' Counters and messages passed by reference to the AddItem calls, so they add up over a whole
    ''' import.
    ''' </summary>
    Dim NTeamsAlreadyExist As Integer
    Dim NTeamsAdded As Integer
    Dim TeamAddMess As String = ""
    Dim MessTeamsAdded As String = ""

    Dim NCustomersAlreadyExist As Integer
    Dim NCustomersAdded As Integer
    Dim CustomerAddMess As String = ""
    Dim MessCustomersAdded As String = ""

    Dim NSitesAlreadyExist As Integer
    Dim NSitesAdded As Integer
    Dim SiteAddMess As String = ""
    Dim MessSitesAdded As String = ""

    Sub New()
        ListName = "Jobs"
        LimMax = 25
    End Sub
    Public Overrides Sub SetNewRecordDefaults(ID As Integer)

        If oItems.Contains(ID) Then
            JNew = oItems(ID)
        End If
        If Not JNew Is Nothing Then
            JNew.Status = "ToDo"
            Try
                JNew.JobStartDate = Date.Today.AddDays(1).ToShortDateString & " " & DBPrefs.strJobTime
                JNew.JobEndDate = DBPrefs.GetDefJobEndDate(JNew.JobStartDate)
            Catch
                JNew.JobStartDate = Date.Today.AddDays(1).AddHours(18)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Deletes every job and assignment for the company, then reloads both lists before raising the
    ''' delete reload flags.
    ''' </summary>
    Public Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then Return False

        Dbo.GenNonQuerySql("Delete from WS_Jobs Where Cmp_ID=" & Cmp_ID.ToString)
        Dbo.GenNonQuerySql("Delete from WS_Assignments Where Cmp_ID=" & Cmp_ID.ToString)

        GetItemsFromDB()

        XAsss.GetItemsFromDB()

        oItem.SetReloadFlags("D")

        Return True

    End Function

    ''' <summary>
    ''' Each assignment of the job that is still in XAsss is removed through XAsss before the job
    ''' itself, so that list stays consistent. Any exception shows a message and returns False.
    ''' </summary>
    Public Overrides Function Remove(ID As Integer) As Boolean
        Dim G As clsJob

        If NoWrite() Then Return False

        Try
            If oItems.Contains(ID) Then
                G = oItems(ID)
                For Each kvp As DictionaryEntry In G.Assignments
                    A = kvp.Value
                    If XAsss.oItems.Contains(A.ID) Then

                        XAsss.Remove(A.ID)
                    End If
                Next


                MyBase.Remove(G)
            End If
        Catch ex As Exception
            MessageBox.Show("Error deleting Job: " & ID.ToString & vbCrLf & ex.Message)
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' The only check is that the name is not the literal "(new)"; the reason is appended to Msg.
    ''' </summary>
    Public Overrides Function IsOkToAddtoDB(ByRef Item As clsItem, ByRef Msg As String) As Boolean
        Dim Ok As Boolean
        Dim G As clsJob

        Ok = True
        G = Item
        If Ok And Item.TextA = "(new)" Then
            Msg = Msg & "Item Name cannot be '(new)'."
            Ok = False
        End If

        Return Ok

    End Function
    ''' <summary>
    ''' Case-insensitive match on Text. On a miss, Item is set to oItems(0) or a new blank job and
    ''' the result is False, so callers must test the return value, not Item.
    ''' </summary>
    Public Function FindItemWithText(text As String, ByRef Item As clsJob) As Boolean
        Dim DE As DictionaryEntry
        For Each DE In oItems
            Item = DE.Value
            If Item.Text.ToUpper = text.ToUpper Then
                Return True
            End If
        Next
        'not there
        If oItems.Count > 0 Then
            Item = oItems(0)
        Else
            Item = GetItemOfType()
        End If
        Return False
    End Function
    Public Function FindItemWithJobTitle(JobTitle As String, ByRef Item As clsJob) As Boolean
        Dim DE As DictionaryEntry
        For Each DE In oItems
            Item = DE.Value
            If Item.JobTitle.ToUpper = JobTitle.ToUpper Then
                Return True
            End If
        Next
        'not there
        If oItems.Count > 0 Then
            Item = oItems(0)
        Else
            Item = GetItemOfType()
        End If
        Return False
    End Function
    ''' <summary>
    ''' Unsaved jobs (ID 0) and J itself are skipped, so a job does not clash with its own title.
    ''' </summary>
    Public Function IsJobTitleUnique(JobTitle As String, ByRef J As clsJob) As Boolean
        Dim DE As DictionaryEntry
        Dim J2 As clsJob
        For Each DE In oItems
            J2 = DE.Value
            If J2.ID > 0 And J2.JobTitle.ToUpper = JobTitle.ToUpper And J2.ID <> J.ID Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' The upper bound is inclusive, giving 13 names at indexes 0 to 12; these indexes are the j
    ''' values in SetFieldValue.
    ''' </summary>
    Public Overrides Sub SetCols()
        NImpCols = 12
        ReDim ImpColNames(NImpCols),
               ImpColLoc(NImpCols)

        ImpColNames(0) = "Site_ID"
        ImpColNames(1) = "JobTitle"
        ImpColNames(2) = "CustomerName"
        ImpColNames(3) = "SiteName"
        ImpColNames(4) = "JobStartDate"
        ImpColNames(5) = "JobStartTime"
        ImpColNames(6) = "JobEndDate"
        ImpColNames(7) = "JobEndTime"
        ImpColNames(8) = "Status"
        ImpColNames(9) = "TeamTitle"
        ImpColNames(10) = "Comments"
        ImpColNames(11) = "DID"
        ImpColNames(12) = "FlatRateFee"


    End Sub
    Public Overrides Function GetNewItem() As clsItem
        JNew = GetItemOfType()
        INew = JNew
        Return JNew
    End Function
    Public Overrides Function GetItemOfType() As clsItem
        Return New clsJob
    End Function
    ''' <summary>
    ''' Left joins keep jobs that have no assignment, site, customer or team. Count(A.Job_ID) counts
    ''' only matched assignments, so a job with none shows 0. Every non-aggregate column is grouped,
    ''' and rows are sorted by formatted start date, then start time. The filter uses Cmp_ID2.
    ''' </summary>
    Public Overrides Function DBSql(Db As WSCode.clsDbo) As String
        Dim strSql, strSql1, strSql2, strSql3, strSql4, strSql5 As String

        strSql = "Select distinct "

        strSql2 = "J.Job_ID,J.DID,J.JobTitle,S1.CustomerName,T1.SiteName," &
            Db.SqlFormatDate("J.JobStartDate", 1) & " as Job_StartDate," &
            Db.SqlFormatDate("J.JobStartDate", 3) & " as Job_StartTime," &
                  Db.SqlFormatDate("J.JobEndDate", 1) & " as Job_EndDate," &
            Db.SqlFormatDate("J.JobEndDate", 3) & " as Job_EndTime," &
            "Status,TeamTitle, Comments, J.FlatRateFee, Count(A.Job_ID) as Assigned "

        strSql3 = " from "
        strSql3 = strSql3 &
            "((((WS_Jobs J left join WS_Assignments A on A.Job_ID=J.Job_ID) left join WS_Sites T1 on J.Site_ID=T1.Site_ID) left join WS_Customers S1 on T1.Customer_ID=S1.Customer_ID) left join WS_Teams T on T.Team_ID=J.Team_ID) "

        strSql4 =
            " Group by J.Job_ID,J.DID,J.JobTitle,S1.CustomerName,T1.SiteName,J.JobStartDate,J.JobEndDate,Status,Comments, J.FlatRateFee,TeamTitle "

        strSql1 = "Where (J.Job_ID <> 0) And J.Cmp_ID = " & Cmp_ID2.ToString

        strSql5 = " Order by " &
        Db.SqlFormatDate("J.JobStartDate", 1) & "," &
        Db.SqlFormatDate("J.JobStartDate", 3)

        Return (strSql & strSql2 & strSql3 & strSql1 & strSql4 & strSql5)


    End Function
    ''' <summary>
    ''' An empty cell leaves the field unchanged. Index 0 (Site_ID) has no case and is ignored. The
    ''' result is False only when the user answers No after an exception, which stops the import.
    ''' </summary>
    Public Overrides Function SetFieldValue(j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean
        Dim sSite As String
        Dim dt As DateTime


        Try
            If tmp.Length = 0 Then Return True  ' makes no change in value.
            Select Case j
                Case 1
                    JNew.JobTitle = tmp
                Case 2
                    If tmp.Trim.Length > 0 Then
                        ' An ItemID of 0 after the lookup is treated as "not found".
                        XCustomers.FindItemWithText(tmp, C)
                        If C.ItemID = 0 Then
                            C = New clsCustomer
                            C.ItemID = 0
                            C.Name = tmp
                            ' A customer made here has no DID in the source: it takes the next customer DID.
                            XCustomers.bCreateNextDIDs = True
                            XCustomers.AddItem(C, NCustomersAlreadyExist, CustomerAddMess, NCustomersAdded, MessCustomersAdded)
                        End If
                    End If

                Case 3
                    If Not C Is Nothing Then
                        If C.Name.Trim.Length > 0 Then
                            ' Sites are looked up by "customer name + space + site name"; C is the
                            ' customer from column 2 of this row, or whatever an earlier row left
                            ' there.
                            sSite = C.Name & " " & tmp
                            XSites.FindItemWithText(sSite, S)
                            If S.ItemID = 0 Then
                                S = New clsSite
                                S.ItemID = 0
                                S.SiteName = tmp
                                S.CustomerID = C.ItemID
                                ' A site made here has no DID in the source: it takes the next site DID.
                                XSites.bCreateNextDIDs = True
                                XSites.AddItem(S, NSitesAlreadyExist, SiteAddMess, NSitesAdded, MessSitesAdded)
                            End If
                            JNew.Site_ID = S.ItemID
                        End If
                    End If


                Case 4
                    Try
                        JNew.JobStartDate = Date.ParseExact(tmp, Pref.Display_mmddyy, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Catch
                        If IsDate(tmp) Then JNew.JobStartDate = tmp
                    End Try
                Case 5
                    ' Adds the time to the start set by column 4, which is midnight when parsed
                    ' from a date alone. For example, 3/4 00:00 with "9:30" gives 3/4 09:30.
                    If IsDate(tmp) Then
                        dt = tmp
                        JNew.JobStartDate = JNew.JobStartDate.AddHours(dt.Hour)
                        JNew.JobStartDate = JNew.JobStartDate.AddMinutes(dt.Minute)
                    End If
                Case 6
                    Try
                        JNew.JobEndDate = Date.ParseExact(tmp, Pref.Display_mmddyy, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    Catch
                        If IsDate(tmp) Then
                            JNew.JobEndDate = tmp
                        Else
                            ' An unreadable end date copies the start.
                            JNew.JobEndDate = JNew.JobStartDate
                        End If
                    End Try
                Case 7
                    If IsDate(tmp) Then
                        dt = tmp
                        ' The time goes on the end's date, replacing any time copied from the start.
                        JNew.JobEndDate = JNew.JobEndDate.Date.AddHours(dt.Hour)
                        JNew.JobEndDate = JNew.JobEndDate.AddMinutes(dt.Minute)
                    End If
                Case 8
                    JNew.Status = tmp
                Case 9

                    If tmp.Trim.Length > 0 Then
                        XTeams.FindItemWithText(tmp, T)
                        If T.ItemID = 0 Then
                            T = New clsTeam
                            T.ItemID = 0
                            T.TeamTitle = tmp
                            ' A team made here has no DID in the source: it takes the next team DID.
                            XTeams.bCreateNextDIDs = True
                            XTeams.AddItem(T, NTeamsAlreadyExist, TeamAddMess, NTeamsAdded, MessTeamsAdded)
                        End If
                        JNew.Team_ID = T.ItemID
                    End If
                Case 10
                    JNew.Comments = tmp
                Case 11
                    ' The DID text is converted implicitly; non-numeric text throws and leads to
                    ' the continue prompt.
                    JNew.DID = tmp
                Case 12
                    JNew.FlatRateFee = tmp

            End Select

        Catch ex As Exception
            If MessageBox.Show("Import Problem: " & ex.Message & vbCrLf & vbCrLf & "Do you want to continue the Importing " & ListName & "?", "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) =
                DialogResult.No Then
                Return False
            End If
        End Try

        Return True
    End Function

End Class
