' Holds one company's preference values in public fields, each starting with a built-in default.
' GetPrefFromDB fills the fields from a database object under a chosen company id, and PutPrefInDB
' writes them back through Dbo. Both then push the values into new-record defaults and show or
' hide the team screens. Every read or write is scoped by the Cmp_ID set on the database object
' first, and company 0 holds the program-wide current company id. Import_Access chains the two,
' using these fields to carry preferences from a second database into the open one.
Imports System.Data.OleDb
Imports WSCode
Imports Microsoft.Office.Interop
Imports ET

Public Class clsDBPrefs
    Public Dr As OleDbDataReader

    ''' <summary>
    ''' Gmail settings are not saved by PutPrefInDB; PutTheseProgPrefInDB and Import_Access store
    ''' them under their own keys.
    ''' </summary>
    Public AssignersGmailAddr As String = "AGmailName@Gmail.com"
    Public GmailPassword As String = "password"
    Public DefEmpFee As Double = 50.0
    Public TypeofWork As String = "WorkType"
    Public gState As String = "PA"
    Public strJobTime As String = "07:00 PM"
    Public bNotifyAssignmentConflicts As Boolean = True
    Public bEnableTeams As Boolean = True                               'Default True
    Public IDefRefIDPriv As Integer = 1
    Public strDefRefIntPassword As String

    Public ExcelExt As String = ".xls"
    Public PayMethod As String = "Hourly"
    Public bAutoEmailsOff As Boolean = True
    Public bSendReminderEmail As Boolean = False
    Public bInformReminderEmail As Boolean = False
    Public bInformReminderEmailEvenifNone As Boolean = False
    Public bSendAssignmentEmails As Boolean = False
    Public bSendDeletedAssignmentEmails As Boolean = False
    Public IReminderDays As Integer = 2
    ''' <summary>
    ''' IJobDuration counts units of strJobDurationUnit, which GetDefJobEndDate recognises as
    ''' "Hours", "Days" or "Weeks".
    ''' </summary>
    Public IJobDuration As Integer = 1
    Public strJobDurationUnit As String = "Hours"
    Public ImportFileName As String = ""


    Public bShowIDs As Boolean = True
    Public bShowAssJobIDs As Boolean = True
    Public bJobTitleAutoCreate As Boolean = True
    Public bJobTitleIncludeID As Boolean = False

    Public Sub PutCurChpInDB()
        Dbo.Cmp_ID = 0 'So WriteDB will write, instead of blocked to prevent overwriting of current company Settings
        ' This pairs with GetCurCmp_IDFromDB, which reads the same key under company 0.
        Dbo.WriteDb("Current_Cmp_ID", Cmp_ID.ToString)
    End Sub

    Public Sub GetCurCmp_IDFromDB(ByRef Cmp_ID As Integer, ByRef Company_Code As String)
        ' Company 0 scopes the read to the program-wide row rather than to any company's
        ' preferences.
        Dbo.Cmp_ID = 0
        Dim Dt As DataTable
        Dim TCmp_ID As Integer = Dbo.ReadDb("Current_Cmp_ID", "1")
        Try
            Sql = "Select * from WS_Companys Where Cmp_ID=" & TCmp_ID.ToString
            Dt = Dbo.GetTab(Sql, "Companys2")
            If Dt.Rows.Count = 1 Then
                Cmp_ID = Dt.Rows(0).Item("Cmp_ID")
                Company_Code = Dt.Rows(0).Item("Company_Code").ToString
            Else 'Fix broken link if needed
                Sql = "Select * from WS_Companys Order by Cmp_ID Asc"
                Dt = Dbo.GetTab(Sql, "Companys2")
                If Dt.Rows.Count > 0 Then
                    Cmp_ID = Dt.Rows(0).Item("Cmp_ID")
                    Company_Code = Dt.Rows(0).Item("Company_Code").ToString
                Else 'Make at least one company
                    ' Inserting and then re-reading in ascending order picks up the id the
                    ' database assigned to the new company.
                    Company_Code = "1"
                    Sql = "Insert into WS_Companys (Company_Code) values ('1')"
                    Dbo.GenNonQuerySql(Sql)
                    Sql = "Select * from WS_Companys Order by Cmp_ID Asc"
                    Dt = Dbo.GetTab(Sql, "Companys2")
                    If Dt.Rows.Count > 0 Then
                        Cmp_ID = Dt.Rows(0).Item("Cmp_ID")
                        Company_Code = Dt.Rows(0).Item("Company_Code").ToString
                    End If
                End If
            End If
        Catch ex As Exception
            ' On an error, the ByRef arguments keep whatever they held when it occurred.
            MessageBox.Show("Problem getting Current Cmp_ID", "Cmp_ID", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Public Function GetDefJobEndDate(JobStartDate As Date) As Date
        ' Example: unit Hours and duration 1 with a 7:00 PM start gives an 8:00 PM end.
        If DBPrefs.strJobDurationUnit = "Hours" Then
            Return JobStartDate.AddHours(DBPrefs.IJobDuration)
        ElseIf DBPrefs.strJobDurationUnit = "Days" Then
            ' Hour is 0–23, so a start up to 12:59 counts as morning. Example: duration 2 starting
            ' 9:00 AM adds 1 day and 8 hours, ending 5:00 PM the next day; a 2:00 PM start instead
            ' ends 2:00 PM two days later.
            If JobStartDate.Hour <= 12 Then
                GetDefJobEndDate = JobStartDate.AddDays(DBPrefs.IJobDuration - 1)
                GetDefJobEndDate = GetDefJobEndDate.AddHours(8)
            Else
                Return JobStartDate.AddDays(DBPrefs.IJobDuration)
            End If
        ElseIf DBPrefs.strJobDurationUnit = "Weeks" Then
            ' Example: duration 1 starting Monday 8:00 AM adds 6 days and 8 hours, ending Sunday
            ' 4:00 PM.
            GetDefJobEndDate = JobStartDate.AddDays(DBPrefs.IJobDuration * 7 - 1)
            GetDefJobEndDate = GetDefJobEndDate.AddHours(8)
        End If
    End Function

    Public Sub DeleteAllItems()
        ' Removes every preference row of the current company, so later reads fall back to the
        ' defaults passed to ReadDb.
        Sql = "Delete from WS_Preferences Where Cmp_ID=" & Cmp_ID.ToString
        Dbo.GenNonQuerySql(Sql)
    End Sub

    ''' <summary>
    ''' Writes only the Gmail pair, under the current company.
    ''' </summary>
    Public Sub PutTheseProgPrefInDB()
        Dbo.Cmp_ID = Cmp_ID
        Dbo.WriteDb("GmailAddress", Pref.AssignersGmailAddr)
        Dbo.WriteDb("GmailPassword", Pref.GmailPassword)
    End Sub

    Public Sub PutPrefInDB()
        ' Returns before touching the database when NoWrite reports true, so the refresh steps
        ' below also do not run.
        If NoWrite() Then Exit Sub
        Dbo.Cmp_ID = Cmp_ID
        ' The key names here must match those read in GetPrefFromDB, or the value will not be
        ' found on the next load.
        Dbo.WriteDb("DefEmpFee", DefEmpFee)
        Dbo.WriteDb("TypeofWork", TypeofWork)
        Dbo.WriteDb("State", gState)
        Dbo.WriteDb("DefJobTime", strJobTime)
        Dbo.WriteDb("DefIDP", IDefRefIDPriv.ToString)
        Dbo.WriteDb("DefInternetPassword", strDefRefIntPassword)
        Dbo.WriteDb("PayMethod", PayMethod)
        Dbo.WriteDb("NotifyAssignConflicts", bNotifyAssignmentConflicts.ToString)
        Dbo.WriteDb("EnableTeams", bEnableTeams.ToString)

        Dbo.WriteDb("SendReminderEmail", bSendReminderEmail.ToString)
        Dbo.WriteDb("InformReminderEmail", bInformReminderEmail.ToString)
        Dbo.WriteDb("InformReminderEmailEvenifNone", bInformReminderEmailEvenifNone.ToString)
        Dbo.WriteDb("SendAssignmentEmails", bSendAssignmentEmails.ToString)
        Dbo.WriteDb("ReminderDays", IReminderDays.ToString)
        Dbo.WriteDb("SendDeletedAssignmentEmails", bSendDeletedAssignmentEmails.ToString)
        Dbo.WriteDb("AutoEmailOff", bAutoEmailsOff.ToString)
        Dbo.WriteDb("JobDuration", IJobDuration.ToString)
        Dbo.WriteDb("JobDurationUnit", strJobDurationUnit)
        Dbo.WriteDb("ShowIDs", bShowIDs.ToString)
        Dbo.WriteDb("ShowAssJobIDs", bShowAssJobIDs.ToString)
        Dbo.WriteDb("JobTitleAutoCreate", bJobTitleAutoCreate.ToString)

        ' Refreshing immediately lets the saved values apply to new records and to the team
        ' screens without a reload.
        SetNewRecords()
        EnableTeams()
    End Sub

    ''' <summary>
    ''' Db is a parameter so Import_Access can load from a second database; each scalar read passes
    ''' the field's current value as its fallback.
    ''' </summary>
    Public Sub GetPrefFromDB(Db As clsDbo, ICmpID As Integer)
        Db.Cmp_ID = ICmpID
        PayMethod = Db.ReadDb("PayMethod", PayMethod)
        DefEmpFee = Db.ReadDb("DefEmpFee", DefEmpFee)
        TypeofWork = Db.ReadDb("TypeofWork", TypeofWork)
        gState = Db.ReadDb("State", gState)
        strJobTime = Db.ReadDb("DefJobTime", strJobTime)
        IDefRefIDPriv = Db.ReadDb("DefIDP", IDefRefIDPriv)
        ' Stored privilege values below 1 are raised to 1.
        If IDefRefIDPriv < 1 Then IDefRefIDPriv = 1
        strDefRefIntPassword = Db.ReadDb("DefInternetPassword", strDefRefIntPassword)
        bNotifyAssignmentConflicts = Db.ReadDb("NotifyAssignConflicts", bNotifyAssignmentConflicts)
        bEnableTeams = Db.ReadDb("EnableTeams", bEnableTeams)

        ' Booleans are saved with ToString as "True" or "False", so the lowercase comparison
        ' accepts either case; any other text reads as False.
        bSendReminderEmail = Db.ReadDb("SendReminderEmail", "false").ToLower = "true"
        bInformReminderEmail = Db.ReadDb("InformReminderEmail", "false").ToLower = "true"
        bInformReminderEmailEvenifNone = Db.ReadDb("InformReminderEmailEvenifNone", "false").ToLower = "true"
        bSendAssignmentEmails = Db.ReadDb("SendAssignmentEmails", "false").ToLower = "true"
        bSendDeletedAssignmentEmails = Db.ReadDb("SendDeletedAssignmentEmails", "false").ToLower = "true"
        bAutoEmailsOff = Db.ReadDb("AutoEmailOff", "false").ToLower = "true"
        IJobDuration = Db.ReadDb("JobDuration", IJobDuration.ToString)
        strJobDurationUnit = Db.ReadDb("JobDurationUnit", "Hours")
        IReminderDays = Db.ReadDb("ReminderDays", IReminderDays.ToString)
        bShowIDs = Db.ReadDb("ShowIDs", "true").ToLower = "true"
        bShowAssJobIDs = Db.ReadDb("ShowAssJobIDs", "true").ToLower = "true"
        bJobTitleAutoCreate = Db.ReadDb("JobTitleAutoCreate", "true").ToLower = "true"


        'Use these default preference Data values for new records
        SetNewRecords()
        EnableTeams()
    End Sub

    Public Sub SetNewRecords()
        ' The same call with argument 0 is made on each record collection, so all of them take up
        ' the current preference values.
        XEmployees.SetNewRecordDefaults(0)
        XTeams.SetNewRecordDefaults(0)
        XCustomers.SetNewRecordDefaults(0)
        XSites.SetNewRecordDefaults(0)
        XJobs.SetNewRecordDefaults(0)
        XAsss.SetNewRecordDefaults(0)
    End Sub
    Private Sub EnableTeams()
        ' This runs after every load and save, so both branches must tolerate the tabs already
        ' being in the state they set.
        If Not DBPrefs.bEnableTeams Then
            frmAll2.TC.TabPages.Remove(frmAll2.TeamsTab)
            frmAll2.TC.TabPages.Remove(frmAll2.TMemsTab)
            frmMain.txmiExportTmems.Visible = False
            frmMain.tsmiExportTeams.Visible = False
            frmMain.tsmiImportTmem.Visible = False
            frmMain.tsmiImportTeams.Visible = False
            frmMain.tsmiViewTeamForm.Visible = False
            frmMain.tsmiViewTmems.Visible = False
        Else
            ' The Contains checks stop duplicate tabs; Teams goes in at index 1 before Members at
            ' 2 so the pair keeps its order.
            If Not frmAll2.TC.TabPages.Contains(frmAll2.TeamsTab) Then
                frmAll2.TC.TabPages.Insert(1, frmAll2.TeamsTab)
            End If
            If Not frmAll2.TC.TabPages.Contains(frmAll2.TMemsTab) Then
                frmAll2.TC.TabPages.Insert(2, frmAll2.TMemsTab)
            End If
            frmMain.txmiExportTmems.Visible = True
            frmMain.tsmiExportTeams.Visible = True
            frmMain.tsmiImportTmem.Visible = True
            frmMain.tsmiImportTeams.Visible = True
            frmMain.tsmiViewTeamForm.Visible = True
            frmMain.tsmiViewTmems.Visible = True
        End If
    End Sub

    Public Sub Import_Access(ByRef bOpenDb2 As Boolean)
        If Dbo.bDBOpen = False Then
            MessageBox.Show("No Database is currently open to import to.", "No Database is open.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim TGmailaddress As String = ""
        Dim TGmailPassword As String = ""
        ' Defaults to True, so the Gmail pair is copied unless the prompt below is answered No.
        Dim bOkToUpdatePassword As Boolean = True ' Could be set to false for Single User Version
        ' When bOpenDb2 is False, the caller must already have opened Dbo2 and set Cmp_ID2.
        If bOpenDb2 Then
            Dbo2 = New clsDbo()
            If Not OpenDb2GetCmp_ID2() Then Exit Sub
        End If
        ' Loading overwrites this object's fields, and PutPrefInDB then saves them to the open
        ' database under the current company.
        GetPrefFromDB(Dbo2, Cmp_ID2)
        TGmailaddress = Dbo2.ReadDb("GmailAddress", "")
        TGmailPassword = Dbo2.ReadDb("GmailPassword", "")
        PutPrefInDB()

        ' The question is asked only if either database is SQL Server with "remote" in its name;
        ' in every other case the Gmail pair is copied without asking.
        If (Dbo.bIsDbSqlServer And Dbo.DbName.ToLower.Contains("remote")) Or (Dbo2.bIsDbSqlServer And Dbo2.DbName.ToLower.Contains("remote")) Then
            If MessageBox.Show("Importing DBPrefs, Put in Gmail Address and Password?", "Import Gmail Address and Password", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                bOkToUpdatePassword = False
            End If
        End If
        If bOkToUpdatePassword Then
            ' Dbo.Cmp_ID was set to the current company by PutPrefInDB, so these writes land
            ' there.
            Dbo.WriteDb("GmailAddress", TGmailaddress)
            Dbo.WriteDb("GmailPassword", TGmailPassword)
        End If
        ' Dbo2 is closed only when this call opened it, leaving a caller-supplied connection open.
        If bOpenDb2 Then
            Dbo2.CloseDB()
        End If
    End Sub
End Class
