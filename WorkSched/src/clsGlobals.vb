' Holds the program's shared state as static fields and the shared routines that work on it: the
' open database connections, the in-memory employee, team, member, customer, site, job and
' assignment collections, and the single form instances. OpenDatabase is the central path. It
' opens Dbo, reads the current company, labels the main window, saves the connection to
' preferences, loads every collection from the database and then arms the reminder timer.
' HoldPreviousDB and ReOpenPreviousDB copy connection settings to and from DboHold so a failed
' switch can fall back. The remaining routines build assignment queries, drive the ET selection
' and report tables, check for schedule conflicts, and send mail through an SMTP client, and they
' all read the shared Cmp_ID and Pref.
Imports System.Data.OleDb
Imports GenSubs.GSubs
Imports System.Globalization
Imports System.Net.Mail
Imports System.Net
Imports System.IO
Imports WSCode.clsDbo
Public Class clsGlobals
    ''' <summary>
    ''' bLimitedVersion and LimMaxCompanys are plain shared settings. Nothing here reads them.
    ''' </summary>
    Public Shared bLimitedVersion As Boolean = False
    Public Shared bAdminShowActualIDs As Boolean = False
    Public Shared LimMaxCompanys As Integer = 3

    ''' <summary>
    ''' Dbo is the connection every query here uses. DboHold only stores a copy of Dbo's connection
    ''' settings, which HoldPreviousDB writes and ReOpenPreviousDB copies back.
    ''' </summary>
    Public Shared Dbo As New WSCode.clsDbo
    Public Shared DboHold As New WSCode.clsDbo
    ''' <summary>
    ''' Dbo2 is not created here. A caller must assign it before OpenDb2GetCmp_ID2 runs, because
    ''' that function reads Dbo2.bIsDbSqlServer at once.
    ''' </summary>
    Public Shared Dbo2 As WSCode.clsDbo
    ''' <summary>
    ''' Dr is the reader LoadCombo fills and closes. DT holds the last table GetTabVal fetched. Any
    ''' later call overwrites both.
    ''' </summary>
    Public Shared Dr, Dr2 As OleDbDataReader
    Public Shared DT As DataTable
    Public Shared Drow As DataRow

    ''' <summary>
    ''' These collections are filled by OpenDatabase in a fixed order. The Get* lookups scan their
    ''' oItems dictionaries by ItemID, and ShowDBCompanyStats reports their counts.
    ''' </summary>
    Public Shared XEmployees As New clsEmployees
    Public Shared XTeams As New clsTeams
    Public Shared XTmems As New clsTmems
    Public Shared XCustomers As New clsCustomers
    Public Shared XSites As New clsSites
    Public Shared XJobs As New clsJobs
    Public Shared XAsss As New clsAsss

    Public Shared Splash As New formSplash
    ''' <summary>
    ''' frmMain is declared without New, so it must be assigned before LabelDatabase, OpenDatabase
    ''' or IsGmailSet(…, True) runs, since all three reach into its controls.
    ''' </summary>
    Public Shared frmMain As formMain

    Public Shared blnEmpsChanged As Boolean = True
    Public Shared blnTeamsChanged As Boolean = True
    Public Shared blnTmemsChanged As Boolean = True
    Public Shared blnCustomersChanged As Boolean = True
    Public Shared blnSitesChanged As Boolean = True
    Public Shared blnJobsChanged As Boolean = True
    Public Shared blnAsssChanged As Boolean = True
    Public Shared blnTitlesChanged As Boolean = False
    Public Shared bHourlyRateChanged As Boolean = False

    Public Const lMaxFileSize As Integer = 200000
    ''' <summary>
    ''' Each add/edit form and the all-tables form has one shared instance. frmAll2 supplies the
    ''' site, employee and customer tables to the ET selectors and is refreshed after ClearCompany
    ''' and ReOpenPreviousDB.
    ''' </summary>
    Public Shared frmRef As New formEmpAddEdit
    Public Shared frmTeam As New formTeamAddEdit
    Public Shared frmTmem As New formTeamAddEdit
    Public Shared frmSch As New formCustomerAddEdit
    Public Shared frmSite As New formSiteAddEdit
    Public Shared frmJob As New formJobAddEdit
    Public Shared frmAss As New formAssAddEdit
    Public Shared frmAll2 As New formAllList

    Public Shared blnEEAsk As Boolean = True
    Public Shared EEDel As Char = ","c

    ''' <summary>
    ''' GetExt compares ITextOutputType with TextOutputType.HTML to pick between .html and .txt for
    ''' text output.
    ''' </summary>
    Public Shared ITextOutputType As Integer = 1
    Public Const TEXT_FORMATTED As Integer = 1, TEXT_CSV As Integer = 2, TEXT_TAB As Integer = 3, TEXT_HTML As Integer = 4
    Public Const pre As String = "WS"
    Public Shared bTextOutputTypeBold As Boolean = False
    Public Shared LicenseEmployee As String = "Test Employee"
    Public Shared bNotify As Boolean = True
    Public Shared GS As New GenSubs.GSubs

    Public Shared Cal As New clsCalendar

    Public Shared ImpDataSrc As DSrc
    Public Shared Pref As New clsPrefClass
    Public Shared DBPrefs As New clsDBPrefs

    Public Shared dtFeesDueDate As Date

    Public Shared bAddCompanyCode As Boolean = False

    Public Shared strDefTimeAvailable As String = "01:00 AM"

    ''' <summary>
    ''' Cmp_ID scopes every company query here, such as the assignment, unavailability and
    ''' announcement queries. OpenDatabase sets it from the database through
    ''' DBPrefs.GetCurCmp_IDFromDB.
    ''' </summary>
    Public Shared Cmp_ID As Integer = 1
    Public Shared Cmp_ID2 As Integer
    Public Shared Company_Code As String = ""
    Public Shared Company_Code2 As String = ""
    ''' <summary>
    ''' Cmp_ID2 and Company_Code2 name the company chosen in the import database by
    ''' OpenDb2GetCmp_ID2.
    ''' </summary>
    Public Shared CPO As String
    Public Shared First_Name As String
    Public Shared Last_Name As String
    Public Shared DB2ChpConstraint As String = ""
    ''' <summary>
    ''' strPasswordChk holds the apostrophe, ampersand, angle brackets, double quote and hyphen as
    ''' one string of characters.
    ''' </summary>
    Public Shared strPasswordChk As String = "'&<>" & ControlChars.Quote & "-"

    Public Shared ImportFileName As String = ""

    Public Shared Msg As String = ""
    Public Shared HelpFile As String = Application.StartupPath & "\RefSchedHelp.chm"
    Public Shared PSD As New System.Windows.Forms.PageSetupDialog
    Public Shared PSDPageSettings As New System.Drawing.Printing.PageSettings
    Public Shared PSDPrinterSettings As New System.Drawing.Printing.PrinterSettings

    ''' <summary>
    ''' When bNoWrite is True, NoWrite shows its warning and returns True, so a caller that checks
    ''' it skips the write or send.
    ''' </summary>
    Public Shared bNoWrite As Boolean = False
    Public Shared bAlwaysWriteSchedules As Boolean = True
    Public Shared bTextFilesAsHtml As Boolean = True


    '*******************      Job Schedule          ********************
    Public Shared bOnOrAfter As Boolean = True
    Public Shared bFirstJobShow As Boolean = True
    Public Shared curJobStartDateSel As String = ""
    Public Shared ICalType As Integer
    '*******************      Job Schedule      end ********************

    Public Shared LastCount As Integer

    Public Shared ILoaded As Integer
    Public Shared blnEECancel As Boolean
    Public Shared NEECols As Integer
    ''' <summary>
    ''' NEECols, IEESel and IEESelF are indexed from 1. IEESel lists the chosen column numbers in
    ''' order, and IEESelF flags each column 1 if chosen, else 0. Both SetFull*SelectFields routines
    ''' rebuild them.
    ''' </summary>
    Public Shared NEESel As Integer
    Public Shared IEESel() As Integer
    Public Shared IEESelF() As Integer
    Public Shared EECols() As String
    Public Shared EECat As String
    Public Shared tmp As String
    ''' <summary>
    ''' The shared counter i is used as the loop variable by the select-field routines,
    ''' FindAddEmployee and MakeName, so calling one of them inside another's loop would change the
    ''' outer loop's position.
    ''' </summary>
    Public Shared i As Integer

    Public Shared Sql As String
    Public Shared ColNames() As String
    Public Shared ColNamesSel() As String
    Public Shared IColLoc() As Integer
    Public Shared IColWid() As Integer
    Public Shared gClosing As Boolean
    Public Shared SchedType As String
    Public Shared IRef_Current As Integer

    ''' <summary>
    ''' The Get* lookups use these single-letter fields as loop variables. After a call, the field
    ''' holds the last item examined, whether or not it matched. EtSelectEmpsfromTable2 reuses E the
    ''' same way.
    ''' </summary>
    Public Shared E As clsEmployee
    Public Shared T As clsTeam
    Public Shared M As clsTmem
    Public Shared C As clsCustomer
    Public Shared S As clsSite
    Public Shared G As clsJob
    Public Shared A As clsAss

    ''' <summary>
    ''' AvlSites is a fixed list of 18 generic site names, three numbered entries for each of six
    ''' kinds of place.
    ''' </summary>
    Public Shared AvlSites() As String = {"Building 1", "Building 2", "Building 3", "Factory 1", _
                "Factory 2", "Factory 3", "Location 1", "Location 2", _
                "Location 3", "Plant 1", "Plant 2", "Plant 3", _
                "Store 1", "Store 2", "Store 3", "Warehouse 1", _
                "Warehouse 2", "Warehouse 3"}

    ''' <summary>
    ''' Callers check this before any database write or email. A True result means the caller should
    ''' stop, and the user has already been told why.
    ''' </summary>
    Public Shared Function NoWrite() As Boolean
        If bNoWrite Then
            MessageBox.Show("Writing to Databases, and Sending Emails are Disabled for Demo Databases.")
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Builds the mail client from the WORKSCHED_SMTP environment variable in host:port form, or
    ''' falls back to the Gmail submission host on port 587, and signs in with the assigner's
    ''' address and password from Pref.
    ''' </summary>
    Public Shared Sub SetupGmailServer(ByRef smtp As SmtpClient)
        ' Split on the colon gives the host in Server(0) and the port text in Server(1). A value
        ' with no colon has no Server(1), so the next line throws.
        Dim Server() As String = If(Environment.GetEnvironmentVariable("WORKSCHED_SMTP"), "smtp.gmail.com:587").Split(":"c)
        ' VB converts the port text to the Integer the constructor takes. For example, the default
        ' splits into the host and "587", which becomes port 587.
        smtp = New SmtpClient(Server(0), Server(1))
        smtp.EnableSsl = True
        Dim net As New NetworkCredential(Pref.AssignersGmailAddr, Pref.GmailPassword)
        smtp.Credentials = net
    End Sub
    ''' <summary>
    ''' Writes the same connection description to the window title and the first status bar panel,
    ''' in three forms: no database open, SQL Server (server, database and company), or Access
    ''' (database file and company).
    ''' </summary>
    Public Shared Sub LabelDatabase()
        If Not Dbo.bDBOpen Then
            frmMain.Text = "Work Scheduler - Database: none"
            frmMain.stbMain.Panels(0).Text = "Database Currently Open: none"
        ElseIf Dbo.bIsDbSqlServer Then
            frmMain.Text = "Work Scheduler - Sql Server - Server: " & Dbo.SSServer & "; Database: " & Dbo.FileName & "; Company: " & Company_Code
            frmMain.stbMain.Panels(0).Text = "Sql Server - Server: " & Dbo.SSServer & "; Database: " & Dbo.FileName & "; Company: " & Company_Code
        Else
            frmMain.Text = "Work Scheduler - Access - Database: " & Dbo.FileName & "; Company: " & Company_Code
            frmMain.stbMain.Panels(0).Text = "Access - Database: " & Dbo.FileName & "; Company: " & Company_Code
        End If
    End Sub
    ''' <summary>
    ''' Restores the connection saved by HoldPreviousDB and reopens it without the stats box. It
    ''' returns False only when nothing was saved (an empty DbName). If reopening fails or throws,
    ''' it shows a message and End closes the whole application, so it never returns False for a
    ''' failed reopen.
    ''' </summary>
    Public Shared Function ReOpenPreviousDB() As Boolean
        Try
            ' bDBOpen is cleared rather than copied, so Dbo counts as closed until OpenDatabase's
            ' Dbo.Open succeeds.
            Dbo.bDBOpen = False
            Dbo.bIsDbSqlServer = DboHold.bIsDbSqlServer
            Dbo.SSServer = DboHold.SSServer
            Dbo.DbName = DboHold.DbName
            Dbo.strCnn = DboHold.strCnn
            Dbo.strSSCnn = DboHold.strSSCnn
            ' An empty DbName means HoldPreviousDB ran while no database was named, so there is
            ' nothing to fall back to.
            If Dbo.DbName.Length > 0 Then
                If OpenDatabase(False) Then   'don't show company stats
                    frmAll2.InitAllTables()
                    frmAll2.Show()
                    Return True
                Else
                    MessageBox.Show("Could not reopen previous Database.", "Closing", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Problem reopening previous Database.", "Closing", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End Try
    End Function

    ''' <summary>
    ''' Opens Dbo and makes it the working database. Steps run in order: read the current company,
    ''' label the window, save the connection as the default in Pref, load database preferences for
    ''' that company, then load each collection. Each collection load depends on Cmp_ID, which is
    ''' set first. If any load fails, the function returns False at that point and leaves the
    ''' earlier collections loaded. bShowStats adds the summary message box at the end.
    ''' </summary>
    Public Shared Function OpenDatabase(ByVal bShowStats As Boolean) As Boolean
        If Not Dbo.Open Then
            Return False
        End If
        frmMain.Cursor = Cursors.WaitCursor
        ' Cmp_ID and Company_Code are passed ByRef and come back set for the current company.
        ' LabelDatabase and every later load read them.
        DBPrefs.GetCurCmp_IDFromDB(Cmp_ID, Company_Code)
        LabelDatabase()
        Pref.DefDB = Dbo.DbName
        If Dbo.bIsDbSqlServer Then
            Pref.DefDBType = "SS"
            Pref.DefSSServer = Dbo.SSServer
        Else
            Pref.DefDBType = "Access"
        End If
        ' The connection is saved as the default before the collections load, so a default is
        ' written even if a later load fails.
        Pref.Write()
        DBPrefs.GetPrefFromDB(Dbo, Cmp_ID)
        ' The Finally block resets the wait cursor on every exit, including the early False
        ' returns and any exception, which is not caught here and passes to the caller.
        Try
            If Not XEmployees.GetItemsFromDB() Then
                Return False
            End If
            If Not XTeams.GetItemsFromDB() Then
                Return False
            End If
            If Not XTmems.GetItemsFromDB() Then
                Return False
            End If
            If Not XCustomers.GetItemsFromDB() Then
                Return False
            End If
            If Not XSites.GetItemsFromDB() Then
                Return False
            End If
            If Not XJobs.GetItemsFromDB() Then
                Return False
            End If
            If Not XAsss.GetItemsFromDB() Then
                Return False
            End If

            If Not XJobs.GetItemsFromDB() Then
                Return False
            End If
        Finally
            frmMain.Cursor = Cursors.Default
        End Try
        frmMain.tsmiSSSS.Visible = Not Dbo.bIsDbSqlServer  'if SqlServer make not visible
        ' The reminder timer follows the database preference only when mail credentials are set.
        ' Otherwise the timer keeps whatever state it had, and no prompt or preferences window
        ' appears.
        If IsGmailSet(False, False) Then   'don't inform the first time, don't show Pref window
            frmMain.TmrReminderEmail.Enabled = DBPrefs.bSendReminderEmail
        End If
        frmMain.Cursor = Cursors.Default
        If bShowStats Then
            ShowDBCompanyStats()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the current connection settings into DboHold so ReOpenPreviousDB can return to them.
    ''' It must be called before Dbo is pointed at another database.
    ''' </summary>
    Public Shared Sub HoldPreviousDB()
        DboHold.bDBOpen = Dbo.bDBOpen
        DboHold.bIsDbSqlServer = Dbo.bIsDbSqlServer
        DboHold.SSServer = Dbo.SSServer
        DboHold.DbName = Dbo.DbName
        DboHold.strCnn = Dbo.strCnn
        DboHold.strSSCnn = Dbo.strSSCnn
    End Sub
    ''' <summary>
    ''' Opens the import source Dbo2 and picks the company to import from it, leaving the result in
    ''' Cmp_ID2 and Company_Code2. It needs a database already open in Dbo as the import target. For
    ''' Access, the file path comes from ImportFileName.
    ''' </summary>
    Public Shared Function OpenDb2GetCmp_ID2() As Boolean      'Company to Import from.
        If Not Dbo.bDBOpen Then
            MessageBox.Show("No Database is currently open to import to.", "No Database is open.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        If Not Dbo2.bIsDbSqlServer Then
            Dbo2.DbName = ImportFileName
        End If
        If Not Dbo2.Open Then
            Return False
        End If
        Dbo2.Display_mmddyy = Pref.Display_mmddyy
        Try
            Sql = "Select * from WS_Companys order by Cmp_ID"
            Dim D2 As DataTable = Dbo2.GetTab(Sql, "Companys2")
            ' With several companies, the user sees every Company_Code and types one. With exactly
            ' one, that company is used without asking. With none, the function fails.
            If D2.Rows.Count > 1 Then
                Dim strList As String = "The following Companys are in the Database:" & ControlChars.CrLf & ControlChars.CrLf
                For Each r As DataRow In D2.Rows
                    strList += r("Company_Code") + ControlChars.CrLf
                Next
                strList += ControlChars.CrLf + "Enter Company_Code to Import"
                Company_Code2 = InputBox(strList, "Enter Company_Code")
                ' Apostrophes are doubled so the typed code stays inside the SQL string literal. A
                ' cancelled InputBox gives an empty code, which finds no row and takes the
                ' not-found path.
                D2 = Dbo2.GetTab("Select * from WS_Companys where Company_Code='" & Company_Code2.Replace("'", "''") & "' ", "Company_Code2")
                If D2.Rows.Count <> 1 Then
                    MessageBox.Show("Company_Code: " & Company_Code2 & " not found.", "Company Code not found.")
                    Return False
                End If
            ElseIf D2.Rows.Count <> 1 Then
                MessageBox.Show("No Companys in the Database.", "No Companys")
                Return False
            End If
            ' D2 is now either the single-company table or the one-row lookup, so row 0 is the
            ' chosen company in both cases.
            Cmp_ID2 = D2.Rows(0)("Cmp_ID")
            Company_Code2 = D2.Rows(0)("Company_Code")
        Catch ex As Exception
            MessageBox.Show("Import_Access - problem getting Company Code to Import")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Empties every collection and deletes the current company's announcements, then rebuilds
    ''' frmAll2's item tables so the lists show the empty state.
    ''' </summary>
    Public Shared Sub ClearCompany()
        xEmployees.DeleteAllItems()
        xTeams.DeleteAllItems()
        XTmems.DeleteAllItems()
        xCustomers.DeleteAllItems()
        XSites.DeleteAllItems()
        xJobs.DeleteAllItems()
        xAsss.DeleteAllItems()
        Dbo.GenNonQuerySql("Delete from WS_Announcements Where Cmp_ID=" & Cmp_ID.ToString)
        frmAll2.InitAllItemsTables()
    End Sub
    ''' <summary>
    ''' Builds a summary of the open database and current company and shows it in a message box. If
    ''' the company count or announcement count query fails, the error is swallowed and that number
    ''' shows as 0.
    ''' </summary>
    Public Shared Sub ShowDBCompanyStats()
        Dim sDbms, sMsg As String
        If Dbo.IsDBSqlServer Then
            sDbms = "DBMS: Sql Server" & ControlChars.CrLf & "Server: " & Dbo.SSServer & ControlChars.CrLf
        Else
            sDbms = "DBMS: Access" & ControlChars.CrLf
        End If
        Dim NCompanies As Integer
        Try
            ' The first column of the first row of the count query is converted to Integer. For
            ' example, a database holding 3 companies shows "Number of Companies: 3".
            NCompanies = Dbo.GetTab("Select Count(*) from WS_Companys ", "NCompanies").Rows(0)(0)
        Catch
        End Try
        Dim NAnnouncements As Integer
        Try
            ' A reader with no rows leaves NAnnouncements at 0.
            Dim rdr As OleDbDataReader = Dbo.GenGetReader("Select count(*) from WS_Announcements Where Cmp_ID=" & Dbo.Cmp_ID.ToString)
            If rdr.HasRows Then
                rdr.Read()
                NAnnouncements = rdr(0)
            End If
        Catch
        End Try
        ' Each collection count is shown as oItems.Count minus 1, so a collection with 5 entries
        ' reports 4. The team and membership lines appear only when DBPrefs.bEnableTeams is on.
        ' The tab runs pad labels of different lengths toward one column.
        sMsg = sDbms & "Database: " & Dbo.DbName.Trim & ControlChars.CrLf & _
        "Number of Companies: " & NCompanies.ToString & ControlChars.CrLf & _
        "Current Company_Code: " & Company_Code & ControlChars.CrLf & _
        "Database Version: " & WSCode.clsDbo.ExpectedDBVersion.ToString & ControlChars.CrLf & ControlChars.CrLf & _
        "Company_Code: " & Company_Code & ControlChars.CrLf & _
        "Contains: " & ControlChars.CrLf & ControlChars.CrLf & _
        "Number of Employees: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & (XEmployees.oItems.Count - 1).ToString & ControlChars.CrLf & _
        IIf(DBPrefs.bEnableTeams, "Number of Employee Teams: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab _
        & (XTeams.oItems.Count - 1).ToString & ControlChars.CrLf & _
        "Number of Employee Team Memberships: " & ControlChars.Tab & (XTmems.oItems.Count - 1).ToString & ControlChars.CrLf, "") & _
        "Number of Customers: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab _
        & (XCustomers.oItems.Count - 1).ToString & ControlChars.CrLf & _
        "Number of Customer Sites: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & (XSites.oItems.Count - 1).ToString & ControlChars.CrLf & _
        "Number of Jobs: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab _
        & (XJobs.oItems.Count - 1).ToString & ControlChars.CrLf & _
        "Number of Job Assignments: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab _
        & (XAsss.oItems.Count - 1).ToString & ControlChars.CrLf & _
        "Number of Announcements: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & NAnnouncements.ToString
        MessageBox.Show(sMsg, "Opened Database Company Summary Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' A shorter form of the summary, showing only the database name and the collection counts,
    ''' with the same minus-one counts and the same team condition.
    ''' </summary>
    Public Shared Sub ShowDBCompanyStatsX()
        MessageBox.Show("Opened Database: " & Dbo.DbName & ControlChars.CrLf & ControlChars.CrLf & _
            "Database Contains: " & ControlChars.Tab & ControlChars.CrLf & ControlChars.CrLf & _
            "Number of Employees: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & (XEmployees.oItems.Count - 1).ToString & ControlChars.CrLf & _
            IIf(DBPrefs.bEnableTeams, "Number of Employee Teams: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab _
            & (XTeams.oItems.Count - 1).ToString & ControlChars.CrLf & _
            "Number of Employee Team Memberships: " & ControlChars.Tab & (XTmems.oItems.Count - 1).ToString & ControlChars.CrLf, "") & _
            "Number of Customers: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab _
            & (XCustomers.oItems.Count - 1).ToString & ControlChars.CrLf & _
            "Number of Customer Sites: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & (XSites.oItems.Count - 1).ToString & ControlChars.CrLf & _
            "Number of Jobs: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab _
            & (XJobs.oItems.Count - 1).ToString & ControlChars.CrLf & _
            "Number of Job Assignments: " & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab _
            & (XAsss.oItems.Count - 1).ToString, "Opened Database", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Sets up the job schedule column choice with NColsJobs columns, preselecting columns 1
    ''' through 5 and column 8. NColsJobs must be at least 8, or setting the flag for column 8 goes
    ''' out of range.
    ''' </summary>
    Public Shared Sub SetFullJobSchedSelectFields(ByVal NColsJobs As Integer)  '16 feb 09
        NEECols = NColsJobs
        ' ReDim(N) gives indexes 0 to N, and only 1 to N are used, so index 0 stays 0.
        ReDim EECols(NEECols)
        ReDim IEESel(NEECols)
        ReDim IEESelF(NEECols)
        NEESel = 6
        IEESel(1) = 1
        IEESel(2) = 2
        IEESel(3) = 3
        IEESel(4) = 4
        IEESel(5) = 5
        ' Example: with NColsJobs = 10, IEESel becomes 1,2,3,4,5,8 and IEESelF becomes 1 at
        ' columns 1–5 and 8 and 0 at columns 6, 7, 9 and 10.
        IEESel(6) = 8

        ' Flags are cleared first so no earlier selection carries over, then set from the first
        ' NEESel entries of IEESel.
        For i = 1 To NEECols  ' set all false
            IEESelF(i) = 0
        Next i
        For i = 1 To NEESel   'indicate which are true
            IEESelF(IEESel(i)) = 1
        Next i
    End Sub

    ''' <summary>
    ''' Sets up the employee list column choice from the employee import column count. Column 22 is
    ''' written into IEESel, so NImpCols must be at least 22 or the ReDim'd arrays are too short.
    ''' </summary>
    Public Shared Sub SetFullRefListSelectFields()  '16 feb 09
        XEmployees.SetCols()
        NEECols = XEmployees.NImpCols
        ReDim EECols(NEECols)
        ReDim IEESel(NEECols)
        ReDim IEESelF(NEECols)
        NEESel = 7
        ' Column 22 is listed first, then columns 1, 2 and 3, then 19, 20 and 21.
        IEESel(1) = 22
        IEESel(2) = 1
        IEESel(3) = 2
        IEESel(4) = 3
        IEESel(5) = 19
        IEESel(6) = 20
        IEESel(7) = 21
        IEESel(8) = 22
        For i = 1 To NEECols  ' set all false
            IEESelF(i) = 0
        Next i
        For i = 1 To NEESel   'indicate which are true
            IEESelF(IEESel(i)) = 1
        Next i
    End Sub

    '********************  Team  **************************
    Public Shared Function GetTeam(ByVal ID As Integer, ByRef GT As clsTeam) As Boolean
        ' Linear search of the team dictionary for ItemID = ID. It returns True and sets GT on the
        ' first match. GT is left unchanged when nothing matches or when ID is 0 or negative. The
        ' same pattern repeats for members, customers, sites, jobs and assignments below.
        GetTeam = False
        For Each oItem As DictionaryEntry In XTeams.oItems
            T = oItem.Value
            If ID > 0 And T.ItemID = ID Then
                GT = T
                GetTeam = True
                Exit For
            End If
        Next
    End Function
    '******************   Team Member  ************************
    Public Shared Function GetTmem(ByVal ID As Integer, ByRef GT As clsTmem) As Boolean
        ' Same search over team memberships. The match goes to GT, and shared M ends on the last
        ' item examined.
        GetTmem = False
        For Each oItem As DictionaryEntry In XTmems.oItems
            M = oItem.Value
            If ID > 0 And M.ItemID = ID Then
                GT = M
                GetTmem = True
                Exit For
            End If
        Next
    End Function

    '**********************  Customer  ***************************
    Public Shared Function GetCustomer(ByVal ID As Integer, ByRef GS As clsCustomer) As Boolean
        ' Same search over customers. The parameter GS hides the shared GS field inside this
        ' function, so only the caller's variable is set.
        GetCustomer = False
        For Each oItem As DictionaryEntry In XCustomers.oItems
            C = oItem.Value
            If ID > 0 And C.ItemID = ID Then
                GS = C
                GetCustomer = True
                Exit For
            End If
        Next
    End Function
    '**********************  Site  ***************************
    Public Shared Function GetSite(ByVal ID As Integer, ByRef GT As clsSite) As Boolean
        ' Same search over sites. A non-positive ID scans every item but never matches.
        GetSite = False
        For Each oItem As DictionaryEntry In XSites.oItems
            S = oItem.Value
            If ID > 0 And S.ItemID = ID Then
                GT = S
                GetSite = True
                Exit For
            End If
        Next
    End Function

    '*****************************    Job   *********************************
    Public Shared Function GetJob(ByVal ID As Integer, ByRef GG As clsJob) As Boolean
        ' Same search over jobs, leaving shared G on the last item examined.
        GetJob = False
        For Each oItem As DictionaryEntry In XJobs.oItems
            G = oItem.Value
            If ID > 0 And G.ItemID = ID Then
                GG = G
                GetJob = True
                Exit For
            End If
        Next
    End Function
    '*****************************    Ass   *********************************
    Public Shared Function GetAss(ByVal ID As Integer, ByRef AA As clsAss) As Boolean
        ' Same search over assignments, leaving shared A on the last item examined.
        GetAss = False
        For Each oItem As DictionaryEntry In XAsss.oItems
            A = oItem.Value
            If ID > 0 And A.ItemID = ID Then
                AA = A
                GetAss = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Keeps a run counter and a first-run date in the current user's registry key. It creates the
    ''' key on first use and increments Runs on every call. Neither value changes program behavior
    ''' here.
    ''' </summary>
    Public Shared Sub CheckTrialVersion()
        Dim regKey As Microsoft.Win32.RegistryKey
        Dim InitDate As Date = Now
        Dim Runs As Integer = 1
        Dim sDate As String

        ' OpenSubKey with True opens the key writable, so Runs and Init can be updated.
        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\BraveLio\\Work Scheduler ", True)
        If regKey Is Nothing Then
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\BraveLio\\Work Scheduler ")
            regKey.SetValue("Init", Now.ToShortDateString())
            regKey.SetValue("Runs", 1)
        End If

        ' On the first run the key has just been created with Runs = 1, so this block stores 2.
        ' Each later run adds 1 to the stored value.
        If Not regKey Is Nothing Then
            Try
                ' A stored value that will not convert to Integer or Date falls to the Catch,
                ' which restarts the count at 1 and the first-run date at today.
                Runs = CType(regKey.GetValue("Runs", 0), Integer) + 1
                sDate = CType(regKey.GetValue("Init", Now.ToShortDateString()), String)
                If Len(Trim(sDate)) > 0 Then
                    InitDate = CType(sDate, Date)
                End If
            Catch
                Runs = 1
                InitDate = Now
            End Try
            ' DateDiff in days is 0 only when the stored date is today, so Init is rewritten only
            ' on the same calendar day it was first set.
            Dim NDays As Integer = DateDiff(DateInterval.Day, InitDate, Now)
            regKey.SetValue("Runs", Runs)
            If NDays = 0 Then
                regKey.SetValue("Init", Now.ToShortDateString())
            End If
        End If
        regKey.Close()
    End Sub

    ''' <summary>
    ''' Shows the site table for selection, with the hierarchy CustomerName then SiteName and four
    ''' display attributes. It returns the chosen rows as a table. The arrays are indexed from 1, so
    ''' each is declared one longer than its count.
    ''' </summary>
    Public Shared Function EtSelectSites(ByRef et As ET.clsETEleTab, _
                    ByVal Message1 As String, ByVal Heading1 As String) As DataTable
        Dim NEE As Integer = 2
        Dim EEHier(NEE) As String
        Dim NTot As Integer = 4
        Dim Eaa(NTot) As String
        Dim IDX(NTot) As Integer
        Dim IEESel(NTot + 1) As Integer
        EEHier(1) = "CustomerName"
        EEHier(2) = "SiteName"
        Eaa(1) = "CustomerName"
        Eaa(2) = "SiteName"
        Eaa(3) = "SiteType"
        Eaa(4) = "Class"

        Cursor.Current = Cursors.WaitCursor
        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        ' Empty strings are passed for the third argument. The table comes from frmAll2.TblSites,
        ' and Site_ID is passed as the key column.
        et.TabSetup(Dbo.cnn, frmAll2.TblSites, "", "WS_Sites", "Site_ID", _
                    NEE, EEHier, NTot, Eaa, IDX, IEESel)
        Cursor.Current = Cursors.Default

        If Message1.Length > 0 Then
            MessageBox.Show(Message1, Heading1, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        et.Present(1)  ' text file type
        Return et.GetSelectedTable(False)  ' return table of all records if none selected

    End Function
    ''' <summary>
    ''' Shows the employee table for selection, with the hierarchy LastName then FirstName and six
    ''' attributes, and returns the chosen rows. A non-empty Titl is shown first as an instruction
    ''' box.
    ''' </summary>
    Public Shared Function EtSelectEmps(ByRef et As ET.clsETEleTab, ByVal Titl As String) As DataTable
        Dim NEE As Integer = 2
        Dim EEHier(NEE) As String
        Dim NTot As Integer = 6
        Dim Eaa(NTot) As String
        Dim IDX(NTot) As Integer
        Dim IEESel(NTot + 1) As Integer
        EEHier(1) = "LastName"
        EEHier(2) = "FirstName"
        Eaa(1) = "ActiveFlag"
        Eaa(2) = "Email"
        Eaa(3) = "Class"
        Eaa(4) = "LastName"
        Eaa(5) = "FirstName"
        Eaa(6) = "PrimaryTeam"
        Cursor.Current = Cursors.WaitCursor
        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblRefs, "", "WS_Employees", "Employee_ID", _
                    NEE, EEHier, NTot, Eaa, IDX, IEESel)
        Cursor.Current = Cursors.Default

        If Len(Titl) > 0 Then
            MessageBox.Show(Titl, "Select Employees", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        et.Present(1)  ' 1 for text file type
        Return et.GetSelectedTable(False)  ' return table of all records if none selected

    End Function
    ''' <summary>
    ''' Like EtSelectEmps, but works on a table the caller supplies and preselects the employees in
    ''' EmpsSelected before showing it. EmpsSelected must hold clsEmployee items, since each one is
    ''' assigned to the shared E.
    ''' </summary>
    Public Shared Function EtSelectEmpsfromTable2(ByRef et As ET.clsETEleTab, ByVal Titl As String, ByVal tblEmps As DataTable, _
            ByVal EmpsSelected As ArrayList) As DataTable
        Dim NEE As Integer = 2
        Dim EEHier(NEE) As String
        Dim NTot As Integer = 6
        Dim Eaa(NTot) As String
        Dim IDX(NTot) As Integer
        Dim IEESel(NTot + 1) As Integer
        Dim RecCount As Integer

        EEHier(1) = "LastName"
        EEHier(2) = "FirstName"
        Eaa(1) = "ActiveFlag"
        Eaa(2) = "Email"
        Eaa(3) = "Class"
        Eaa(4) = "LastName"
        Eaa(5) = "FirstName"
        Eaa(6) = "PrimaryTeam"
        Cursor.Current = Cursors.WaitCursor
        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, tblEmps, "", "WS_Employees", "Employee_ID", _
                    NEE, EEHier, NTot, Eaa, IDX, IEESel)
        ' The sort runs before preselection, so the position RecCount refers to et's order after
        ' sorting. The row loop only counts positions up to the table's row count.
        et.Sort()

        ' For each wanted employee, positions 1, 2, 3… are checked until et.ID equals the
        ' employee's ItemID. That position is added as selection number Nse + 1. Example: ItemID
        ' 42 found at position 3 gives AddSel(3, Nse + 1). An employee with no matching row is
        ' skipped.
        For Each E In EmpsSelected
            RecCount = 0
            For Each rowEmp As DataRow In tblEmps.Rows
                RecCount += 1
                If et.ID(RecCount) = E.ItemID Then
                    et.AddSel(RecCount, et.Nse + 1)
                    Exit For
                End If
            Next
        Next
        Cursor.Current = Cursors.Default

        If Len(Titl) > 0 Then
            MessageBox.Show(Titl, "Select Employees", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        et.Present(1)  ' 1 for text file type
        Return et.GetSelectedTable(False)  ' return table of all records if none selected

    End Function

    ''' <summary>
    ''' Shows sites with a four-level hierarchy of customer, site and contact first and last name,
    ''' and three attributes including the contact email. It returns the chosen rows.
    ''' </summary>
    Public Shared Function EtSelectSiteSiteContactes(ByRef et As ET.clsETEleTab, ByVal Titl As String) As DataTable
        Dim NEE As Integer = 4
        Dim EEHier(NEE) As String
        Dim NTot As Integer = 3
        Dim Eaa(NTot) As String
        Dim IDX(NTot) As Integer
        Dim IEESel(NTot + 1) As Integer
        EEHier(1) = "CustomerName"
        EEHier(2) = "SiteName"
        EEHier(3) = "SiteContactFirstname"
        EEHier(4) = "SiteContactLastname"
        Eaa(1) = "CustomerName"
        Eaa(2) = "SiteName"
        Eaa(3) = "SiteContactEmail"
        Cursor.Current = Cursors.WaitCursor
        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblSites, "", "Site Contactes", "Site_ID", NEE, EEHier, NTot, Eaa, IDX, IEESel)
        Cursor.Current = Cursors.Default
        If Len(Titl) > 0 Then
            MessageBox.Show(Titl, "Site Scheduler Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        et.Present(1)  ' 1 for text file type
        EtSelectSiteSiteContactes = et.GetSelectedTable(False)  ' return table of all records if none selected
    End Function

    ''' <summary>
    ''' Loads the assignment query for the current company and shows it for selection, with the
    ''' hierarchy AID, JobTitle, Employee and sixteen attributes. If the query fails it returns
    ''' Nothing before anything is shown.
    ''' </summary>
    Public Shared Function EtSelectAsss(ByRef et As ET.clsETEleTab, _
                    ByVal Message1 As String, ByVal Heading1 As String) As DataTable
        Dim NTot As Integer = 16
        Dim NEE As Integer = 3
        Dim EEHier(NEE) As String
        Dim Eaa(NTot) As String
        Dim IDX(NTot) As Integer
        Dim IEESel(NTot + 1) As Integer
        Dim EtTable As DataTable
        EEHier(1) = "AID"
        EEHier(2) = "JobTitle"
        EEHier(3) = "Employee"
        Eaa(1) = "AID"
        Eaa(2) = "JobTitle"
        Eaa(3) = "JobDesc"
        Eaa(4) = "Employee"
        Eaa(5) = "SiteName"
        Eaa(6) = "CustomerName"
        Eaa(7) = "JobStartDate"
        Eaa(8) = "JobEndDate"
        Eaa(9) = "Notified"
        Eaa(10) = "Confirmed"
        Eaa(11) = "Paid"
        Eaa(12) = "Reminded"
        Eaa(13) = "HoursWorked"
        Eaa(14) = "FlatRateFee"
        Eaa(15) = "PrimaryTeam"
        Eaa(16) = "JID"

        Cursor.Current = Cursors.WaitCursor
        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        ' GetTableAsss shows its own error box and returns Nothing on failure, so the caller only
        ' sees the Nothing.
        EtTable = GetTableAsss()
        If EtTable Is Nothing Then
            Return Nothing
        End If
        et.TabSetup(Dbo.cnn, EtTable, "", "WS_Assignments", "Assign_ID", _
                    NEE, EEHier, NTot, Eaa, IDX, IEESel)
        Cursor.Current = Cursors.Default


        If Message1.Length > 0 Then
            MessageBox.Show(Message1, Heading1, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        et.Present(1)  ' text file type
        EtTable = et.GetSelectedTable(False)  ' return table of all records if none selected
        Return EtTable

    End Function
    ''' <summary>
    ''' Builds the paid/not-paid assignment report over the pay query and configures its display,
    ''' sort, selection, aggregate and grouping settings by attribute number. The user then chooses
    ''' the interactive view or a direct Excel export. The query table is returned in every case,
    ''' including Cancel.
    ''' </summary>
    Public Shared Function EtExportPaidNotPaidAsss(ByRef et As ET.clsETEleTab, _
                ByVal Message1 As String, ByVal Heading1 As String) As DataTable
        Dim NEE As Integer = 3
        Dim EEHier(NEE) As String
        Dim NTot As Integer = 20
        Dim Eaa(NTot) As String
        Dim IDX(NTot) As Integer
        Dim IEESel(NTot + 1) As Integer

        EEHier(1) = "AID"
        EEHier(2) = "JobTitle"
        EEHier(3) = "Employee"
        Eaa(1) = "AID"
        Eaa(2) = "JobTitle"
        Eaa(3) = "JobDesc"
        Eaa(4) = "Employee"
        Eaa(5) = "SiteName"
        Eaa(6) = "CustomerName"
        Eaa(7) = "JobStartDate"
        Eaa(8) = "JobEndDate"
        Eaa(9) = "Notified"
        Eaa(10) = "Confirmed"
        Eaa(11) = "Paid"
        Eaa(12) = "Reminded"
        Eaa(13) = "HoursWorked"
        Eaa(14) = "FlatRateFee"
        Eaa(15) = "PrimaryTeam"
        Eaa(16) = "JID"
        Eaa(17) = "EmpHrlyRate"
        Eaa(18) = "HourlyPay"
        Eaa(19) = "TotalPay"
        Eaa(20) = "Status"
        Dim EtTable As DataTable
        Dim dlgResult As DialogResult
        Cursor.Current = Cursors.WaitCursor
        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.ExcelOn = True
        ' The ORDER BY groups rows by employee name, then paid status, then start date, so the
        ' report starts in that order before et's own sort.
        EtTable = GetTableAsssPaidNotPaid(" E.LastName,E.FirstName,Paid,JobStartDate")
        If EtTable Is Nothing Then
            Return Nothing
        End If
        et.TabSetup(Dbo.cnn, EtTable, Cmp_ID.ToString, "Assignments_Report", "Assignment_ID", _
                    NEE, EEHier, NTot, Eaa, IDX, IEESel)
        et.IHierOn = 1
        et.bAskNameOff = True
        et.IncludeFldName = 1
        et.bEEJustNum = False
        et.NEEDecPlc = 2

        ' The numbers index Eaa from 1: 4 is Employee, 11 is Paid and 2 is JobTitle, so three
        ' attributes are displayed in that order.
        et.NAtrDsp = 3
        ReDim et.IAtrDsp(NTot)
        et.IAtrDsp(1) = 4
        et.IAtrDsp(2) = 11
        et.IAtrDsp(3) = 2

        ' The sort keys are Employee (4), Paid (11) and JobStartDate (7), and SetSort applies them
        ' immediately.
        et.NAtrSrt = 3
        ReDim et.IAtrSrt(NTot)
        et.IAtrSrt(1) = 4
        et.IAtrSrt(2) = 11
        et.IAtrSrt(3) = 7
        et.SetSort(et.NAtrSrt, et.IAtrSrt)

        ' Eight columns are selected for output: Employee, Paid, JobTitle, EmpHrlyRate (17),
        ' HoursWorked (13), HourlyPay (18), FlatRateFee (14) and TotalPay (19).
        et.NEESel = 8
        ReDim et.IEESel(NTot)
        et.IEESel(1) = 4
        et.IEESel(2) = 11
        et.IEESel(3) = 2
        et.IEESel(4) = 17
        et.IEESel(5) = 13
        et.IEESel(6) = 18
        et.IEESel(7) = 14
        et.IEESel(8) = 19

        ' Aggregates are taken over the four numeric columns: HoursWorked, HourlyPay, FlatRateFee
        ' and TotalPay.
        et.NAgg = 4
        ReDim et.IAgg(NTot)
        et.IAgg(1) = 13
        et.IAgg(2) = 18
        et.IAgg(3) = 14
        et.IAgg(4) = 19

        et.NAggGrp = 2
        ReDim et.IAggGrp(NTot)
        et.IAggGrp(1) = 2
        et.IAggGrp(2) = 3

        Cursor.Current = Cursors.Default


        If Message1.Length > 0 Then
            MessageBox.Show(Message1, Heading1, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Yes opens the interactive view, No exports straight to Excel, and Cancel does neither
        ' but still returns the table.
        dlgResult = MessageBox.Show("Show Menus?" + ControlChars.CrLf + _
                "(if so, Click 'Excel Out', then 'Ok' for default Report.)", "Show Report Menus?", _
                MessageBoxButtons.YesNoCancel)
        If dlgResult = DialogResult.Yes Then
            et.Present(1)  ' text file type
        ElseIf dlgResult = DialogResult.No Then
            et.ExportExcel(False)
        End If
        EtExportPaidNotPaidAsss = EtTable

    End Function
    ''' <summary>
    ''' Shows customers with a three-level hierarchy of customer name and contact first and last
    ''' name, and five address attributes. It returns the chosen rows and shows no instruction box.
    ''' </summary>
    Public Shared Function EtSelectCustCustContactes(ByRef et As ET.clsETEleTab, ByVal Titl As String) As DataTable
        Dim NEE As Integer = 3
        Dim EEHier(NEE) As String
        Dim NTot As Integer = 5
        Dim Eaa(NTot) As String
        Dim IDX(NTot) As Integer
        Dim IEESel(NTot + 1) As Integer
        EEHier(1) = "CustomerName"
        EEHier(2) = "CustContactFirstname"
        EEHier(3) = "CustContactLastname"
        Eaa(1) = "CustomerName"
        Eaa(2) = "CustomerType"
        Eaa(3) = "City"
        Eaa(4) = "State"
        Eaa(5) = "Zip"
        Cursor.Current = Cursors.WaitCursor
        et = New ET.clsETEleTab
        et.bSaveHierInfo = True
        et.TabSetup(Dbo.cnn, frmAll2.TblCustomer, "", "Customer Contactes", "Customer_ID", NEE, EEHier, NTot, Eaa, IDX, IEESel)
        Cursor.Current = Cursors.Default
        et.Present(1)  ' 1 for text file type
        EtSelectCustCustContactes = et.GetSelectedTable(False)  ' return table of all records if none selected
    End Function

    '***************** ADO.Net *
    Private Shared Function GetTableAsss() As DataTable
        ' Builds one SELECT for all assignments of the current company. Each row is joined to its
        ' job, employee, site, customer and team, with text columns built for display. It returns
        ' the table, or Nothing after an error box.
        Dim Sql1, Sql2, Sql3, Sql4, Sql5, Sql6, strSql As String
        Dim Ord As String = ""

        Try
            Sql1 = "Select "
            Sql2 = "Assign_ID, A.DID as AID,A.Job_ID,J.DID as JID,A.Employee_ID,JobTitle," & _
            "(" & Dbo.SqlFormatDate("J.JobStartDate", 1) & " + ' ' + CustomerName + ' ' + SiteName ) as JobDesc, " & _
            Dbo.Sqliif("A.Employee_ID=0", "'None'", "(E.Lastname  + ', ' + E.Firstname)") & " as Employee," & _
            "JobTitle + ', ' + (" & Dbo.SqlFormatDate("J.JobStartDate", 1) & " + ' ' + CustomerName + ' ' + SiteName ) + ', ' + " & _
            Dbo.Sqliif("A.Employee_ID=0", "'None'", "(E.Lastname  + ', ' + E.Firstname)") & " as Assignment," & _
            "S1.CustomerName,T1.SiteName," & _
            Dbo.SqlFormatDate("J.JobStartDate", 1) & " as Job_StartDate," & _
            Dbo.SqlFormatDate("J.JobStartDate", 3) & "  as Job_StartTime," & _
            Dbo.SqlFormatDate("J.JobEndDate", 1) & " as Job_EndDate," & _
            Dbo.SqlFormatDate("J.JobEndDate", 3) & " as Job_EndTime," & _
            "JobStartDate,JobEndDate,Status,HoursWorked,A.FlatRateFee,A.Notified,A.Confirmed,A.ReminderSent as Reminded,A.Paid," & _
            Dbo.Sqliif("PrimaryTeam_ID=0 or " & Dbo.SqlIsNull("PrimaryTeam_ID"), "'None'", "WS_Teams.TeamTitle") & _
            " as PrimaryTeam "
            Sql3 = " from "
            ' Jet/Access SQL needs each added join nested in parentheses. The left joins keep
            ' assignments whose employee or team row is missing, and those show 'None' through the
            ' conditional columns.
            Sql6 = "(((((WS_Assignments A left join WS_Jobs J on J.Job_ID=A.Job_ID) left join WS_Employees E on " & _
                "A.Employee_ID=E.Employee_ID) left join WS_Sites T1 on J.Site_ID=T1.Site_ID) left join WS_Customers S1 " & _
                "on T1.Customer_ID=S1.Customer_ID) left join WS_Teams on E.PrimaryTeam_ID=WS_Teams.Team_ID) "
            ' Filtering on the job's Cmp_ID keeps only assignments whose job belongs to the
            ' current company.
            Sql4 = "Where J.Cmp_ID=" & Cmp_ID.ToString
            ' Ord starts empty, so the order is always JobStartDate ascending.
            If Ord.Length = 0 Then
                Ord = "JobStartDate"
            End If
            Sql5 = "Order by " & Ord & " Asc "

            strSql = Sql1 & Sql2 & Sql3 & Sql6 & Sql4 & " " & Sql5
            Return Dbo.GetTab(strSql, "WS_Assignments")
        Catch ex As Exception
            MessageBox.Show("Problem creating Assignment Table")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds the same assignment join as GetTableAsss, with pay columns added. Rows are ordered by
    ''' strOrderBy, or by JobStartDate when that is empty.
    ''' </summary>
    Private Shared Function GetTableAsssPaidNotPaid(Optional ByVal strOrderBy As String = "") As DataTable
        Dim Sql1, Sql2, Sql3, Sql4, Sql5, Sql7, strSql As String
        Dim strOrd As String = ""
        Try
            ' strOrderBy is pasted into the SQL verbatim. It must be a column list built in code.
            If strOrderBy.Length > 0 Then
                strOrd = strOrderBy
            End If
            Sql1 = "Select "
            ' HourlyPay is EmpHrlyRate × HoursWorked, and TotalPay adds FlatRateFee. For example,
            ' rate 15, 8 hours and fee 20 give 120 and 140. By SQL rules, a NULL in any of these
            ' operands makes the computed value NULL.
            Sql2 = "A.DID as AID,JobTitle," & _
                    "(" & Dbo.SqlFormatDate("J.JobStartDate", 1) & " + ' ' + CustomerName + ' ' + SiteName ) as JobDesc, " & _
                    Dbo.Sqliif("A.Employee_ID=0", "'None'", "(E.Lastname  + ', ' + E.Firstname)") & " as Employee" & _
                  ",T1.SiteName,S1.CustomerName,JobStartDate,JobEndDate,A.Notified,A.Confirmed,A.Paid" & _
                  ",A.ReminderSent as Reminded,HoursWorked,A.FlatRateFee," & _
                  Dbo.Sqliif("PrimaryTeam_ID=0 or " & Dbo.SqlIsNull("PrimaryTeam_ID"), "'None'", "WS_Teams.TeamTitle") & _
                  " as PrimaryTeam, J.DID as JID" & _
                   "," & Dbo.SqlFormatDbl("EmpHrlyRate", 1) & " as EmpHrlyRate, (EmpHrlyRate * HoursWorked) as HourlyPay," & _
                        "((EmpHrlyRate * HoursWorked) + A.FlatRateFee) as TotalPay,Status"
            Sql3 = " from "
            ' The join is the same as in GetTableAsss, so the same missing-row rules hold: no
            ' employee or no team gives 'None'.
            Sql7 = "(((((WS_Assignments A left join WS_Jobs J on J.Job_ID=A.Job_ID) left join WS_Employees E on " & _
                "A.Employee_ID=E.Employee_ID) left join WS_Sites T1 on J.Site_ID=T1.Site_ID) left join WS_Customers S1 " & _
                "on T1.Customer_ID=S1.Customer_ID) left join WS_Teams on E.PrimaryTeam_ID=WS_Teams.Team_ID) "
            Sql4 = "Where J.Cmp_ID=" & Cmp_ID.ToString
            If strOrd.Length = 0 Then
                strOrd = "JobStartDate"
            End If
            ' Sql4 ends without a space, and this string begins with one, so WHERE and ORDER BY
            ' stay separate words.
            Sql5 = " Order by " & strOrd & " Asc "
            strSql = Sql1 & Sql2 & Sql3 & Sql7 & Sql4 & Sql5
            Return Dbo.GetTab(strSql, "WS_Assignments")
        Catch ex As Exception
            MessageBox.Show("Problem creating Assignment Table")
            Return Nothing
        End Try

    End Function

    '****************  Code added 30 Nov 09
    Public Shared Sub GetWorkBookName(ByRef ExcelFile As String, ByRef WorkSheetName As String)
        ' Starts an Excel instance through Office interop, opens the workbook and returns the name
        ' of the first worksheet of the first workbook. On failure it quits Excel, shows the error
        ' and leaves WorkSheetName unchanged.
        Dim ExcelApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            ExcelApp = New Microsoft.Office.Interop.Excel.Application
            ExcelApp.Workbooks.Open(ExcelFile)
            ' COM collections are indexed from 1, so Item(1) and Worksheets(1) are the first
            ' workbook and sheet.
            Dim pWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = ExcelApp.Workbooks.Item(1).Worksheets(1)
            WorkSheetName = pWorkSheet.Name
            pWorkSheet = Nothing
            ' Quit closes the Excel instance. The reference is cleared and GC.Collect runs so the
            ' interop wrappers are released.
            ExcelApp.Quit()
            GC.Collect()
        Catch ex As Exception
            If ExcelApp IsNot Nothing Then ExcelApp.Quit()
            MessageBox.Show("Unable to find Excel WorkSheet Name." + ControlChars.CrLf + ex.Message, "WorkSheet Name.", MessageBoxButtons.OK)
        End Try
    End Sub

#Region "GetTabVal"
    ''' <summary>
    ''' Runs Sql and reads field sFld from the first row only, as an Integer when IType = 1 or as a
    ''' String otherwise. Both outputs are reset to 0 and "" first, so no rows or a NULL field
    ''' leaves those defaults.
    ''' </summary>
    Public Shared Sub GetTabVal(ByVal Sql As String, ByVal sFld As String, _
                ByRef IVal As Integer, ByRef sVal As String, ByVal IType As Integer)  'IType=1 for integer, otherwise string
        DT = Dbo.GetTab(Sql, "Tab1")
        IVal = 0
        sVal = ""
        ' Example: "Select Count(*) as N …" with sFld "N" and IType 1 puts the count in IVal and
        ' leaves sVal "".
        If DT.Rows.Count > 0 Then
            If IType = 1 Then
                If Not DT.Rows(0).IsNull(sFld) Then
                    IVal = DT.Rows(0)(sFld)
                End If
            Else
                If Not DT.Rows(0).IsNull(sFld) Then
                    sVal = DT.Rows(0)(sFld)
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Splits "Last, First" text. The part before the first comma becomes Last, and the text after
    ''' the first ", " becomes First. The input must contain a comma.
    ''' </summary>
    Public Shared Sub GetFirstLastName(ByVal sName As String, ByRef First As String, ByRef Last As String)
        ' Example: "Lname, Fname" has its comma at position 6, so Mid(…, 1, 5) gives "Lname". ", "
        ' is also found at 6, so Mid from position 8 gives "Fname".
        Last = Mid(sName, 1, InStr(sName, ",") - 1)
        First = Mid(sName, InStr(sName, ", ") + 2)
    End Sub
    ''' <summary>
    ''' Refills a combo box from the sFld column of Sql and tries to keep the prior selection. IAll
    ''' = 1 adds "ALL" first and IAll = 2 adds a blank entry first. For the Job_Date field it also
    ''' inserts today's date and the previous selection at their sorted place. Any exception shows a
    ''' message and leaves the combo box partly filled.
    ''' </summary>
    Public Shared Sub LoadCombo(ByRef cmb As ComboBox, ByVal Sql As String, ByVal sFld As String, ByVal IAll As Integer) ' IAll=1 for all option; IAll=2 for blank option
        Dim strItem As String
        Try
            Dim curSel As String = ""
            Dim TodayDisplay As String = ""
            Dim blnFndCurSel As Boolean = False
            Dim bAddTodayDate As Boolean = False
            Dim bAddCurSel As Boolean = False
            Dim TodayDate As Date 'configure for jobs date
            Dim CurSelJobsDate As Date 'configure for jobs date

            Dim CurrentElement As String = ""  'avoids duplicate values
            ' The current text is captured before the clear, so it can be reselected or inserted
            ' after reloading.
            If cmb.SelectedItem IsNot Nothing Then
                curSel = cmb.SelectedItem.ToString
            End If
            Try
                Dr = Dbo.GenGetReader(Sql)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            cmb.Items.Clear()
            ' Job_Date values must be text in Pref.Display_mmddyy form, returned in ascending date
            ' order. The insertion below places a date before the first row that is later than it.
            If sFld = "Job_Date" Then
                ' Today is inserted for every filter mode except index 1.
                If frmAll2.ddlJobsOnOrAfter.SelectedIndex <> 1 Then  'not 1 then 0 for afterOn, 2 for MonthYear
                    bAddTodayDate = True
                    TodayDate = Now.Date
                    TodayDisplay = TodayDate.ToString(Pref.Display_mmddyy)
                End If
                ' The previous selection is inserted separately only when it is a real date, not
                ' "all", and not already covered by the today entry.
                If curSel.Length > 0 And curSel.ToLower <> "all" And (curSel <> TodayDisplay Or Not bAddTodayDate) Then
                    bAddCurSel = True
                    CurSelJobsDate = DateTime.ParseExact(curSel, Pref.Display_mmddyy, DateTimeFormatInfo.InvariantInfo)
                End If
            End If

            If IAll = 1 Then
                cmb.Items.Add("ALL")
            ElseIf IAll = 2 Then
                cmb.Items.Add(" ")  'blank for all when Assigners view himself
            End If

            ' BeginUpdate stops the list redrawing while items are added, and EndUpdate after the
            ' loop redraws it once.
            cmb.BeginUpdate()
            Do While Dr.Read
                If Not IsDBNull(Dr(sFld)) Then
                    strItem = Dr(sFld)
                    ' Each row is parsed only while an insertion is still pending. Once both
                    ' targets are placed, rows are just added as text.
                    If bAddTodayDate Or bAddCurSel Then
                        Dim JobsDate As Date = DateTime.ParseExact(strItem, Pref.Display_mmddyy, DateTimeFormatInfo.InvariantInfo)
                        ' Example: query dates D1 < today < D2. D1 is added. At D2, the first date
                        ' later than today, today is inserted before D2 and the flag clears. If a
                        ' row equals today, the flag clears and the row itself supplies today's
                        ' entry.
                        If bAddTodayDate Then
                            If JobsDate >= Now.Date Then   'or after Today
                                If JobsDate > Now.Date Then   'if after Today
                                    AddStrCmb(TodayDisplay, CurrentElement, curSel, blnFndCurSel, cmb)
                                End If
                                bAddTodayDate = False
                            End If
                        End If
                        If bAddCurSel Then
                            If JobsDate >= CurSelJobsDate Then
                                If JobsDate > CurSelJobsDate Then
                                    AddStrCmb(curSel, CurrentElement, curSel, blnFndCurSel, cmb)
                                End If
                                bAddCurSel = False
                            End If
                        End If
                    End If
                    ' CurrentElement is the last text added, so only consecutive duplicates are
                    ' skipped. This relies on the sorted query, and AddStrCmb updates it so an
                    ' inserted date is not repeated by an equal row.
                    If Len(Trim(strItem)) > 0 And strItem <> CurrentElement Then
                        cmb.Items.Add(strItem)
                        CurrentElement = strItem
                    End If
                End If
            Loop
            ' If every query date was before today, today was never inserted in the loop and is
            ' appended at the end.
            If bAddTodayDate Then
                cmb.Items.Add(Now.Date().ToString(Pref.Display_mmddyy))
            End If

            Dr.Close()
            cmb.EndUpdate()
            ' FindString matches by prefix and returns the first item that starts with curSel. If
            ' curSel is not in the list, the first item is selected.
            If cmb.Items.Contains(curSel) Then
                cmb.SelectedIndex = cmb.FindString(curSel)
            ElseIf cmb.Items.Count > 0 Then
                cmb.SelectedIndex = 0
            End If
        Catch
            MessageBox.Show("Load Combo Exception")
        End Try
    End Sub
    ''' <summary>
    ''' Adds strDisplay to the combo box and records it as the last added text. If it equals curSel,
    ''' it is selected right away and bFndCurSel is set.
    ''' </summary>
    Public Shared Sub AddStrCmb(ByRef strDisplay As String, ByRef strDisplayPrev As String, ByRef curSel As String, ByRef bFndCurSel As Boolean, ByRef cmb As ComboBox)
        cmb.Items.Add(strDisplay)
        strDisplayPrev = strDisplay
        If strDisplay = curSel Then
            bFndCurSel = True
            cmb.SelectedIndex = cmb.Items.Count - 1
        End If
    End Sub
    ''' <summary>
    ''' Returns Dbf.ToString(). I1 and I2 do not affect the result.
    ''' </summary>
    Public Shared Function Getv(ByVal Dbf As Object, ByVal I1 As Integer, ByVal I2 As Integer) As String
        Return Dbf.ToString()
    End Function

    ''' <summary>
    ''' Returns True when Y in upper case equals L. L is compared as given, so it must already be
    ''' upper case. Example: ("yes", "YES") is True and ("yes", "Yes") is False. A Nothing Y gives
    ''' False.
    ''' </summary>
    Public Shared Function CheckL(ByVal Y As String, ByVal L As String) As Boolean
        CheckL = False
        If Y IsNot Nothing Then
            Try
                If Y.ToUpper = L Then
                    CheckL = True
                End If
            Catch
            End Try
        End If
    End Function
#Region "Tab Routines"
    ''' <summary>
    ''' Passes DirLoc ByRef to GetFolderName from GenSubs.GSubs with the title Titl. GetFolderName
    ''' writes back the chosen folder.
    ''' </summary>
    Public Shared Sub GetDirLoc(ByRef DirLoc As String, ByVal Titl As String)
        Call GetFolderName(DirLoc, False, Titl)
    End Sub
#End Region

    ''' <summary>
    ''' Finds the employee whose text matches tmp, or creates and adds one. With ISplitType &gt; 0
    ''' and no comma in tmp, the text is first turned into "Last, First" form at its first space.
    ''' tmp is ByRef, so the caller sees the rewritten text.
    ''' </summary>
    Public Shared Function FindAddEmployee(ByRef tmp As String, ByRef ISplitType As Integer) As clsEmployee
        Dim Emp As clsEmployee = Nothing
        Dim NameParts() As String 'Firstname Lastname
        Dim ItemIndex, ItemType As Integer
        Dim SiteKey As String = ""
        Dim SiteName As String = ""

        ' Type 1 first trims and changes each double space to one. Other positive types keep the
        ' spacing, so a leading space can remain and takes the i = 0 branch.
        If ISplitType > 0 AndAlso Not tmp.Contains(",") Then
            If ISplitType = 1 Then 'split on first space (goes to Firstname Last Name
                tmp = tmp.Trim.Replace("  ", " ") 'remove double spaces if they exist
            End If
            ' Example: "Lname Fname" has its space at 5 and becomes "Lname, Fname". The text
            ' before the space becomes the last name.
            If tmp.Contains(" ") Then
                i = tmp.IndexOf(" ")
                If i > 0 Then
                    'insert comma if a space found in tmp
                    tmp = tmp.Substring(0, i) & "," & tmp.Substring(i)
                Else
                    tmp = ", " & tmp
                End If
            End If
        End If
        ' An employee whose ID is 0 after the search is taken as not found.
        XEmployees.FindItemWithText(tmp, Emp)
        If Emp.ID = 0 Then  'doesnt exist so create and add new Employee
            Emp = New clsEmployee
            Emp.ItemID = 0   'cause could exist
            ' With the comma removed, Split() breaks on whitespace. "Lname, Fname" gives {"Lname",
            ' "Fname"}, which MakeName turns into Lastname "Lname" and Firstname "Fname".
            tmp = tmp.Replace(",", "")
            NameParts = tmp.Split()   'first in Lastname next is Firstname
            MakeName(NameParts, Emp)
            ' An employee made here has no DID in the source: it takes the next employee DID. The
            ' setting is put back, as an Access Teams import follows the last Employees import's.
            Dim bNextDIDs As Boolean = XEmployees.bCreateNextDIDs
            XEmployees.bCreateNextDIDs = True
            XEmployees.AddItem(Emp, ItemIndex, SiteKey, ItemType, SiteName)
            XEmployees.bCreateNextDIDs = bNextDIDs
        End If
        Return Emp
    End Function

    ''' <summary>
    ''' The last part becomes Firstname, and every earlier part is joined with single spaces into
    ''' Lastname. Example: {"Van", "Der", "Berg", "Kim"} gives Firstname "Kim" and Lastname "Van Der
    ''' Berg". One part sets only Firstname, and an empty array sets nothing.
    ''' </summary>
    Public Shared Sub MakeName(ByRef RefNameParts() As String, ByRef E As clsEmployee)
        If RefNameParts.Length = 1 Then
            E.Firstname = RefNameParts(0)
        ElseIf RefNameParts.Length >= 2 Then
            ' Lastname is appended to with &=, so it must start empty or the parts are added after
            ' its old text.
            E.Firstname = RefNameParts(RefNameParts.Length - 1)
            For i = 0 To RefNameParts.Length - 2
                E.Lastname &= RefNameParts(i)
                If i < RefNameParts.Length - 2 Then
                    E.Lastname &= " "
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Gets mail ready to send. It stops with False, after telling the user, when the credentials
    ''' are not set. Otherwise it builds the client through the first overload and creates a message
    ''' from the assigner's address. With bTest it also sends that message to the same address. True
    ''' means smtp and email are ready for the caller to add recipients and send.
    ''' </summary>
    Public Shared Function SetupGmailServer(ByRef smtp As SmtpClient, ByRef email As MailMessage, ByVal bTest As Boolean) As Boolean
        If Not IsGmailSet(True, False) Then   'inform True, showPref False
            Return False
        End If
        Try
            Cursor.Current = Cursors.WaitCursor
            ' The first overload creates a new client, because smtp is ByRef, so the lines after
            ' it set SSL and the credentials again on that new client.
            SetupGmailServer(smtp)   ' the client for the server WORKSCHED_SMTP names, as the other overload makes it
            smtp.EnableSsl = True
            Dim net As New NetworkCredential(Pref.AssignersGmailAddr, Pref.GmailPassword)
            smtp.Credentials = net
            Try
                email = New MailMessage
                email.From = New MailAddress(Pref.AssignersGmailAddr)
                ' Without bTest nothing is sent here. The message has only its sender set.
                If bTest Then
                    email.To.Add(email.From)
                    email.Subject = "Work Scheduler Test Email"
                    email.Body = "Testing Work Scheduler's ability to send emails thru this account."
                    smtp.Send(email)
                End If
                Cursor.Current = Cursors.Default
                ' Errors inside the inner Try show message 4, which covers building the message
                ' and the test send. Errors in client setup show message 3. Both fall through to
                ' the False return.
                Return True
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                ShowEmailErrorMessage(4, ex)
            End Try
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ShowEmailErrorMessage(3, ex)
        End Try
        Cursor.Current = Cursors.Default
        Return False
    End Function

    ''' <summary>
    ''' Credentials count as missing when either value is empty, or when the address and password
    ''' are still the sample pair. When missing, the function can tell the user and open Program
    ''' Preferences, then checks again. It returns True if the credentials were set at the start or
    ''' after the preferences.
    ''' </summary>
    Public Shared Function IsGmailSet(ByVal bInform As Boolean, ByVal bShowPref As Boolean) As Boolean
        If Pref.AssignersGmailAddr.Length = 0 Or Pref.GmailPassword.Length = 0 _
                Or (Pref.AssignersGmailAddr = "AGmailName@Gmail.com" And Pref.GmailPassword = "password") Then
            If bInform Then
                MessageBox.Show("Assigners Gmail Address or Gmail Password is not currently set in 'Program Preferences'.", _
                        "Gmail Address or Password not Entered in Program Preferences.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' PerformClick runs the preferences menu item's handler, so values entered there are
            ' in Pref by the time of the recheck below.
            If bShowPref Then
                frmMain.tsmiProgramPreferences.PerformClick()
            End If
            If Pref.AssignersGmailAddr.Length = 0 Or Pref.GmailPassword.Length = 0 _
                    Or (Pref.AssignersGmailAddr = "AGmailName@Gmail.com" And Pref.GmailPassword = "password") Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Inum selects the heading: 1 sending, 2 sending or attaching, 3 connecting, 4 building the
    ''' message. Any other number gives an empty heading. The body always adds the credential hints
    ''' and the exception's own message.
    ''' </summary>
    Public Shared Sub ShowEmailErrorMessage(ByVal Inum As Integer, ByVal ex As Exception)
        Dim strMsg As String
        If Inum = 1 Then
            strMsg = "Problem sending email message."
        ElseIf Inum = 2 Then
            strMsg = "Problem sending email message or attaching database."
        ElseIf Inum = 3 Then
            strMsg = "Problem loggingin/connecting to Gmail."
        ElseIf Inum = 4 Then
            strMsg = "Problem creating new email message from email address: " & Pref.AssignersGmailAddr
        Else
            strMsg = ""
        End If
        MessageBox.Show(strMsg + ControlChars.CrLf + ControlChars.CrLf _
            + "'Gmail Username' or 'Gmail Password' may not be correct." + ControlChars.CrLf + ControlChars.CrLf _
            + "These must be entered in the 'Program Preferences' Menu." + ControlChars.CrLf _
            + "Also, a Gmail account must have been created at 'www.Google.com'." + ControlChars.CrLf + ControlChars.CrLf _
            + "Problem message from the computer was:" + ControlChars.CrLf + ControlChars.CrLf + ex.Message, _
            strMsg, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '******************************************************************
    '                   AskYesNoCancel
    '******************************************************************
    Public Shared Function AskYesNoCancel(ByVal Message As String, ByVal Title As String, ByVal bAsk As Boolean) As Boolean
        ' Returns True for Yes, or without asking when bAsk is False. No and Cancel both return
        ' False, and Cancel also sets blnEECancel, so a caller can tell them apart. The flag is
        ' cleared at the start of every call.
        AskYesNoCancel = True
        Dim dlgResult As DialogResult
        blnEECancel = False
        If bAsk Then
            dlgResult = MessageBox.Show(Message, Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If dlgResult = DialogResult.Cancel Then
                AskYesNoCancel = False
                blnEECancel = True
            ElseIf dlgResult = DialogResult.No Then
                AskYesNoCancel = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads the schedule file and appends its whole text to the email body as HTML. A missing file
    ''' shows a message and returns False, leaving the email unchanged.
    ''' </summary>
    Public Shared Function EmailTextCalEmbed(ByRef email As MailMessage, ByRef FileName As String) As Boolean
        Dim StrRead As StreamReader
        Dim strLine As String
        Dim AllSched As String = ""

        If Not System.IO.File.Exists(FileName) Then
            MessageBox.Show("Schedule File not found: " & FileName, "Schedule File not found.")
            Return False
        End If
        StrRead = New StreamReader(FileName)
        ' ReadLine drops line breaks and the lines are joined without them. This does not change
        ' HTML output, because HTML ignores source line breaks.
        Do
            strLine = StrRead.ReadLine()
            If strLine Is Nothing Then
                Exit Do
            Else
                AllSched += strLine
            End If
        Loop
        StrRead.Close()
        StrRead.Dispose()
        Application.DoEvents()
        ' The body is marked as HTML after the append, so text already in the body is also read as
        ' HTML.
        email.Body += AllSched
        email.IsBodyHtml = True
        Return True
    End Function

    ''' <summary>
    ''' Asks whether to look for a missing file. Yes opens a file dialog filtered to FileType's
    ''' extension and returns True only if a name was chosen. No explains that no email will be sent
    ''' and returns False. Cancel returns False without a message.
    ''' </summary>
    Public Shared Function AskFileName(ByRef FileName As String, ByVal Prompt As String, ByVal DefDir As String, ByVal FileType As String) As Boolean  '10 nov 09
        Dim FileExt As String = GetExt(FileType)
        If AskYesNoCancel(Prompt & " was not found at this location:" & ControlChars.CrLf + ControlChars.CrLf + FileName _
                    + ControlChars.CrLf + ControlChars.CrLf + "Did you want to find it now?", "Schedule file not found.", True) Then
            ' The filter shows FileType files and all files. For example, FileType "Excel" with
            ' Pref.ExcelExt "xls" gives "Excel Files (*.xls)|*.xls|All Files (*.*)|*.*".
            GetFileName(DefDir, FileName, Prompt, FileType & " Files (*" & FileExt & ")|*" & FileExt & "|All Files (*.*)|*.*")
            If FileName.Length = 0 Then
                Return False
            Else
                Return True
            End If
        ElseIf blnEECancel Then
            ' blnEECancel is set by AskYesNoCancel above, so True here means Cancel was pressed,
            ' not No.
            Return False
        Else
            MessageBox.Show("Email will not be sent without an attached schedule.", "Email Canceled.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Chooses the extension, with a leading dot, by file type, ignoring case. "excel" uses
    ''' Pref.ExcelExt. "text" gives .html or .txt by ITextOutputType. Any other type gives .html or
    ''' .jpg by Pref.bCalFilesAsHtml.
    ''' </summary>
    Public Shared Function GetExt(ByVal FileType As String) As String  'Use Pref.ExcelExt for Excel file name exension
        If FileType.ToLower = "excel" Then
            Return "." & Pref.ExcelExt
        ElseIf FileType.ToLower = "text" Then
            If ITextOutputType = TextOutputType.HTML Then
                Return (".html")
            Else
                Return (".txt")
            End If
        ElseIf Pref.bCalFilesAsHtml Then
            Return ".html"
        Else
            Return ".jpg"
        End If
    End Function

    ''' <summary>
    ''' Sends a file to the printer chosen in a new PrintDialog's settings. A .txt file uses the
    ''' shell Print verb, and a .html file uses PrintTo with the printer name. An empty name returns
    ''' without printing. Any other extension leaves the FileName empty, so Process.Start throws and
    ''' the catch shows the print error.
    ''' </summary>
    Public Shared Sub PrintFile(ByVal Filename As String)
        Try
            Dim ProcessToPrint As New ProcessStartInfo()
            Dim pr As New PrintDialog
            If Filename.Length = 0 Then
                Exit Sub
            End If
            Dim printer As String = pr.PrinterSettings.PrinterName
            If Filename.ToLower.EndsWith(".txt") Then
                ProcessToPrint.FileName = Filename
                ProcessToPrint.Verb = "Print"
                ProcessToPrint.Arguments = printer
                ProcessToPrint.WindowStyle = ProcessWindowStyle.Hidden ' Don't show the Window
                ProcessToPrint.UseShellExecute = True
            ElseIf Filename.ToLower.EndsWith(".html") Then
                ProcessToPrint.FileName = Filename
                ProcessToPrint.Verb = "PrintTo"
                ProcessToPrint.Arguments = printer
            End If
            ' Mono on Unix has no shell verbs: the file goes to the same printer through CUPS (lp takes
            ' the path with / for the \ the code builds it with), and a job that lp refuses fails here
            ' as a file without the verb does on Windows.
            If Environment.OSVersion.Platform = PlatformID.Unix And ProcessToPrint.FileName <> "" Then
                Dim Lp As Process = Process.Start(New ProcessStartInfo("lp", "-d """ & printer & """ """ & Filename.Replace("\", "/") & """") With {.UseShellExecute = False})
                Lp.WaitForExit()
                If Lp.ExitCode <> 0 Then Throw New Exception("lp exit code " & Lp.ExitCode)
                Exit Sub
            End If
            System.Diagnostics.Process.Start(ProcessToPrint)
        Catch ex As Exception
            MessageBox.Show("Problem printing in PrintFile")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the file in the program the system associates with it, through the Open verb. An empty
    ''' name does nothing, and a start failure shows a message.
    ''' </summary>
    Public Shared Sub ViewCal(ByVal Filename As String)
        Try
            Dim ProcessToView As New ProcessStartInfo()
            If Filename.Length = 0 Then
                Exit Sub
            End If
            ProcessToView.FileName = Filename
            ProcessToView.Verb = "Open"
            System.Diagnostics.Process.Start(ProcessToView)
        Catch ex As Exception
            MessageBox.Show("Problem Opening in ViewCal")
        End Try
    End Sub
    ' ******************* Tmem Load de Make Table Code *********************** 
    Public Shared Sub GetSrcDest(ByRef bSrcDest As Boolean, ByRef strSrc As String, ByRef E As clsEmployee)
        ' Gives an employee's address as a route source. bSrcDest is False, and strSrc is left
        ' unchanged, when E is Nothing, E.ID is 0, or the street address is blank.
        bSrcDest = True
        If E Is Nothing Then
            bSrcDest = False
            Exit Sub
        End If
        If E.ID = 0 Or E.StreetAddr.Trim.Length = 0 Then 'no Employee or no street address
            bSrcDest = False
            Exit Sub
        End If
        strSrc = E.Address
    End Sub

#Region "Employee methods"
    ''' <summary>
    ''' Turns an unavailability entry into a time window. A partial day uses its own start and end.
    ''' A whole day D becomes D to D plus one day. It then asks the range overload whether any
    ''' unavailability matches. Errors give False after a message.
    ''' </summary>
    Public Shared Function IsUnAvailable(ByVal Emp_ID As Integer, ByVal UADay As clsEmployee.clsUADay) As Boolean
        Dim dtStart, dtEnd As Date
        Try
            If UADay.IPartialDay = 1 Then
                dtStart = UADay.dtStart
                dtEnd = UADay.dtEnd
            Else
                dtStart = UADay.dtUADate
                dtEnd = dtStart.AddDays(1)
            End If
            Return IsUnAvailable(Emp_ID, dtStart, dtEnd)
        Catch ex As Exception
            MessageBox.Show("Unable to check UnAvailable Times." + ControlChars.CrLf + _
                "Message: " & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when GetUnAvailableDays returns any row for the employee and window, and closes
    ''' the reader either way. A Nothing reader from a failed query counts as available.
    ''' </summary>
    Public Shared Function IsUnAvailable(ByVal Emp_ID As Integer, ByRef dtStart As Date, ByRef dtEnd As Date) As Boolean
        Dim rdr As OleDbDataReader = Nothing
        Try
            rdr = clsGlobals.GetUnAvailableDays(Emp_ID, dtStart, dtEnd)
            If rdr Is Nothing Then
                Return False
            End If
            ' Only whether rows exist matters, so the join rows with assignments that the query
            ' also brings back do not change the result.
            If rdr.HasRows Then
                rdr.Close()
                Return True
            Else
                rdr.Close()
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Unable to check UnAvailable Times in Work Sched Database." + ControlChars.CrLf + _
                "Database may be in Edit mode." + ControlChars.CrLf + _
                "Message: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Queries the employee's unavailability rows for the current company that meet the window
    ''' dtStart–dtEnd. The caller must close the returned reader. On error it shows a message and
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function GetUnAvailableDays(ByVal Emp_ID As Integer, ByRef dtStart As Date, ByRef dtEnd As Date) As OleDbDataReader
        Try
            ' A whole-day row matches when UnAvailableDay lies in the window, with both ends
            ' included. The StartTime/EndTime tests match a window that starts inside a row's
            ' span, ends inside it, or covers it completely.
            Dim strSql As String = "Select * from ((WS_UnAvailableDays U left Join WS_Employees E on " & _
                    "U.Employee_ID=E.Employee_ID) left join WS_Assignments A on E.Employee_ID=A.Employee_ID) " & _
                    "where E.Employee_ID=" & Emp_ID.ToString & " and U.Cmp_ID=" & Cmp_ID.ToString & _
                    " and ((U.PartialDay=0 and (" & Dbo.SqlDate(dtStart) & " <= U.UnAvailableDay and " & _
                    Dbo.SqlDate(dtEnd) & " >= U.UnAvailableDay)) or " & _
                    "(U.PartialDay=1 and (" & Dbo.SqlDateTime(dtStart) & " >= U.StartTime and " & _
                    Dbo.SqlDateTime(dtStart) & " < U.EndTime) or (" & _
                    Dbo.SqlDateTime(dtEnd) & " > U.StartTime and " & Dbo.SqlDateTime(dtEnd) & " <= U.EndTime) or (" & _
                    Dbo.SqlDateTime(dtStart) & " <= U.StartTime and " & _
                    Dbo.SqlDateTime(dtEnd) & " >= U.EndTime))) "
            Dim rdr As OleDbDataReader = Dbo.GenGetReader(strSql)
            Return rdr
        Catch ex As Exception
            MessageBox.Show("Unable to check UnAvailable Times in Work Sched Database." + ControlChars.CrLf + _
                "Database may be in Edit mode." + ControlChars.CrLf + _
                "Message: " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the employee has any assignment whose job overlaps the window, not
    ''' counting job JobIDExclude. It closes the reader. A failed query shows a message or returns
    ''' Nothing, and both give False.
    ''' </summary>
    Public Shared Function CheckIfAssignments(ByRef Emp_ID As Integer, ByRef dtStart As Date, _
            ByRef dtEnd As Date, ByVal JobIDExclude As Integer) As Boolean
        Dim rdr As OleDbDataReader = Nothing
        Try
            rdr = clsGlobals.GetAssignments(Emp_ID, dtStart, dtEnd, JobIDExclude)
            If rdr Is Nothing Then
                Return False
            End If
            If rdr.HasRows Then
                rdr.Close()
                Return True
            Else
                rdr.Close()
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Unable to check Jobs Dates in Work Sched Database." + ControlChars.CrLf + _
                "Database may be in Edit mode." + ControlChars.CrLf + _
                "Message: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns a reader over the employee's assignments and their jobs that overlap dtStart–dtEnd,
    ''' leaving out the job with ID JobIDExclude. The caller must close it.
    ''' </summary>
    Public Shared Function GetAssignments(ByRef Emp_ID As Integer, ByRef dtStart As Date, _
            ByRef dtEnd As Date, ByVal JobIDExclude As Integer) As OleDbDataReader
        Try
            Dim strStart As String = Dbo.SqlDateTime(dtStart)
            Dim strEnd As String = Dbo.SqlDateTime(dtEnd)
            ' BETWEEN includes both ends, so touching counts as overlapping. Example: for a
            ' 9:00–12:00 window, a job 8:00–10:00 matches through its end, a job 12:00–13:00
            ' matches through its start, and a job 8:00–13:00 matches through the covering test.
            Dim strSql As String = "Select A.*, J.* from WS_Assignments A Left Join WS_Jobs J on A.Job_ID=J.Job_ID " & _
                "where A.Employee_ID=" & Emp_ID.ToString & " and J.Job_ID <> " & JobIDExclude.ToString & _
                " and (J.JobStartDate between " & strStart & " and " & strEnd & " or J.JobEndDate between " & _
                strStart & " and " & strEnd & " or (J.JobStartDate<=" & strStart & " and J.JobEndDate>=" & _
                strEnd & "))"
            Dim rdr As OleDbDataReader = Dbo.GenGetReader(strSql)
            Return rdr
        Catch ex As Exception
            MessageBox.Show("Unable to check Jobs Dates in Work Sched Database." + ControlChars.CrLf + _
                "Database may be in Edit mode." + ControlChars.CrLf + _
                "Message: " & ex.Message)
            Return Nothing
        End Try
    End Function

#End Region
End Class
