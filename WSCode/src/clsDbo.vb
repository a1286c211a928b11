' Connects to a scheduling database that is either a Jet (Access) file or a SQL Server database,
' and keeps its schema at the version the program expects. Open connects, reads the stored schema
' number from WS_Version (or the older Version table), upgrades older files one step at a time,
' and makes sure WS_UnAvailableDays exists. CreateDatabase builds a complete schema at the current
' version for either engine. All queries go through the shared cnn, cmd and Dr fields, so OpenDB
' must come before any query, and a call that replaces cmd or Dr changes what the other methods
' see. The Sql* helpers return SQL fragments in the dialect chosen by bIsDbSqlServer, so callers
' can build one query text for both engines. Preferences are stored as key/value rows per Cmp_ID,
' and employee pictures as binary columns in WS_Employees.
Option Strict Off
Imports System.Data.OleDb
Imports System.Data
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Windows.Forms


Public Class clsDbo

    ''' <summary>
    ''' Schema number that Open accepts without changes. ChkUpdateDBVersion compares the stored
    ''' number against it, UpdateDBVersion's last step stops at 14, and CreateDatabase,
    ''' AddVersionTable and AddVersionCompanysTables write it into new version tables. Adding a
    ''' schema step means raising this and adding a matching block at the end of UpdateDBVersion.
    ''' </summary>
    Public Const ExpectedDBVersion As Integer = 14
    Public Const CreatedDBVersion As Integer = 14
    ''' <summary>
    ''' Set by ChkUpdateDBVersion from the version table. UpdateDBVersion then advances it in place,
    ''' one step per block, so after a full successful upgrade it equals ExpectedDBVersion.
    ''' </summary>
    Public DBVersion As Integer
    ''' <summary>
    ''' Bare file name of DbName, set on each pass of Open.
    ''' </summary>
    Public FileName As String

    ''' <summary>
    ''' The one OleDb connection used by every query helper. OpenDB replaces it with a new object
    ''' each time, and CloseDB closes and disposes it.
    ''' </summary>
    Public cnn As OleDbConnection
    ''' <summary>
    ''' Shared command, overwritten by most methods here. Its value after a call is whatever that
    ''' call last built.
    ''' </summary>
    Public cmd As OleDbCommand
    ''' <summary>
    ''' Shared reader slot. ChkUpdateDBVersion, GetCatFlds, ReadDb and Open leave their readers
    ''' here, and CloseDB closes whatever it holds. GetMaxDID and GetImageFromDatabase use local
    ''' readers of the same name instead.
    ''' </summary>
    Public Dr As OleDbDataReader
    Public Dr2 As OleDbDataReader
    Public Adt As OleDbDataAdapter
    Public Ds As DataSet
    Public Dv As DataView
    Public DT As DataTable
    Public Drow As DataRow
    ''' <summary>
    ''' Chooses the SQL dialect in every Sql* helper and in the upgrade and create code. When False,
    ''' OpenDB builds its own Jet connection string from DbName. When True, strCnn must already hold
    ''' a SQL Server OleDb string before OpenDB is called.
    ''' </summary>
    Public bIsDbSqlServer As Boolean
    Public strLoc As String
    Public Shared bAccessDatabase As Boolean = True
    Public DbName As String = ""
    ''' <summary>
    ''' OleDb connection string. OpenDB, RenameTables, AddUnAvailableDaysTable and the Jet branch of
    ''' CreateDatabase overwrite it with a Jet string. The SQL Server branch of CreateDatabase
    ''' points it at master for a while and then restores it.
    ''' </summary>
    Public strCnn As String = ""
    ''' <summary>
    ''' SqlClient connection string, used only by SaveImageToSSDatabase, which opens its own
    ''' connection apart from cnn.
    ''' </summary>
    Public strSSCnn As String = ""
    ''' <summary>
    ''' SQL Server host name. CreateDatabase uses it to build the master connection and in its
    ''' messages, and OpenDB clears it when the file is Jet.
    ''' </summary>
    Public SSServer As String = ""
    Public SSUsername As String = ""
    Public SSPassword As String = ""
    Public bDBOpen As Boolean = False
    Public SSIntegratedSecurity As Boolean = True
    ''' <summary>
    ''' Company key used to filter WS_Preferences rows in GetCatFlds, PutCatFlds, ReadDb and
    ''' WriteDb. The version 8 to 9 upgrade sets it to 1, the only company that upgrade creates.
    ''' </summary>
    Public Cmp_ID As Integer
    ''' <summary>
    ''' Date pattern used by SqlFormatDate. On Jet it is pasted into Format$ as is. On SQL Server it
    ''' is matched against the listed patterns, and this lowercase default matches none of them, so
    ''' it takes the Else style.
    ''' </summary>
    Public Display_mmddyy As String = "mm/dd/yy"
    ''' <summary>
    ''' .NET format pattern used by SqlDate to write a date literal with a two-digit month, day and
    ''' year, in that order.
    ''' </summary>
    Public Sql_mmddyy As String = "MM/dd/yy"
    ''' <summary>
    ''' Pattern used by SqlDateTime. It adds hour and minute on a 12-hour clock with the AM/PM
    ''' designator.
    ''' </summary>
    Public Sql_mmddyy_hhmm As String = "MM/dd/yy hh:mm tt"
    ''' <summary>
    ''' Opens the database and prepares it for use, returning True with cnn left open. It returns
    ''' False if the connection fails, if there is no version table, if the upgrade fails, if the
    ''' stored version is newer or missing, or if WS_UnAvailableDays still cannot be read after one
    ''' attempt to create it. The Do loop runs at most twice, because the second failure of the
    ''' WS_UnAvailableDays check returns instead of looping.
    ''' </summary>
    Public Function Open() As Boolean
        ' Marks that the WS_UnAvailableDays table has already been created on an earlier pass, so
        ' a second failure stops the loop instead of repeating it.
        Dim AnnExists As Boolean = False
        Dim Qry As String
        Do
            ' Each pass reconnects, because the create-table path below closes the connection
            ' before looping back here.
            If Not OpenDB() Then Return False

            ' Keeps the text after the last backslash or slash; "folder\ws.mdb" gives "ws.mdb". InStrRev
            ' returns 0 when there is none, so a bare name is kept whole.
            FileName = Mid(DbName, InStrRev(Replace(DbName, "/", "\"), "\") + 1)

            ' Result codes from ChkUpdateDBVersion: 0 means the schema is current, 1 means it
            ' needs an upgrade, 2 means there is no version table at all, and -1 means the stored
            ' version is newer than expected or the table is empty.
            Dim DBVer As Integer = ChkUpdateDBVersion()
            If DBVer = 2 Then
                MessageBox.Show("Database has no 'Version' or 'WS_Version' table." _
                                + vbCrLf + vbCrLf _
                                + "Database is not a Work Scheduler Database." _
                               , "Database is not a Work Scheduler Database", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            ElseIf DBVer = 1 Then
                ' UpdateDBVersion starts from the DBVersion that ChkUpdateDBVersion just stored,
                ' so these two calls must stay together in this order.
                If Not UpdateDBVersion() Then Return False
            ElseIf DBVer = -1 Then
                MessageBox.Show("Database is a Higher Version than what was expected." _
                               , "Database is a newer Version than this software", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            'Check if UnAvailableDays Table Exists. If not create it!
            '   We are not changing the DbVersion number just to add this table, but
            '   may need to add it to DBVer=8.
            Try
                Qry = "Select * from WS_UnAvailableDays"
                ' If the table is missing, GenGetReader shows its own error message and returns
                ' Nothing. The exception that reaches the Catch below then comes from Dr.Close on
                ' Nothing, not from the select itself.
                Dr = GenGetReader(Qry)
                Dr.Close()

            Catch ex As Exception
                If AnnExists Then
                    MessageBox.Show(ex.Message, "UnAvailable Days Table Problem.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Else
                    ' The connection is closed before the ADOX catalog opens its own connection to
                    ' the same file to add the table.
                    CloseDB()
                    ' This builds the table through the Jet provider from DbName, whichever engine
                    ' bIsDbSqlServer names.
                    AddUnAvailableDaysTable()
                    AnnExists = True
                    ' Returns to the top of the loop, which reopens the connection and runs the
                    ' version check and the table check again.
                    Continue Do
                End If
            End Try

            Exit Do
        Loop

        Return True
    End Function

    ''' <summary>
    ''' Reads the highest VersionNumber and classifies it against ExpectedDBVersion. It tries
    ''' WS_Version first and falls back to the older unprefixed Version table. For example, an older
    ''' file whose Version table holds 7 sets DBVersion to 7 and returns 1, and UpdateDBVersion then
    ''' runs the blocks from 7 to 14. Any error while reading the value also gives 1. It leaves
    ''' DBVersion set for UpdateDBVersion and closes the reader it used.
    ''' </summary>
    Public Function ChkUpdateDBVersion() As Integer

        ' Starts at 0, so a Null VersionNumber read from WS_Version leaves 0 here.
        DBVersion = 0
        Dim Qry As String = "Select top 1 VersionNumber from WS_Version Order by VersionNumber Desc"
        ' Runs directly on cnn, so OpenDB must have succeeded first.
        cmd = New OleDbCommand(Qry, cnn)

        Try
            Dr = cmd.ExecuteReader
        Catch ex As Exception
            ' This 1 serves only as a marker that WS_Version is missing. If the Version table is
            ' then read, the value stored there replaces it.
            DBVersion = 1 'There is no WS_Version table in the cnToday Database, add one with version 0.
        End Try
        If DBVersion = 1 Then ' 'No Version Table named "WS_Version", Now check for "Version" table on old database.
            Qry = "Select top 1 VersionNumber from Version Order by VersionNumber Desc"
            cmd = New OleDbCommand(Qry, cnn)

            Try
                Dr = cmd.ExecuteReader
            Catch ex As Exception
                ' Neither table could be queried, so the file is treated as not being a scheduler
                ' database.
                Return 2  'There is no Version or WS_Version table in the cnToday Database, 
            End Try
        End If    'DBVersion = 1


        ' Top 1 with a descending sort returns the largest version number when the table has rows.
        If Dr.Read Then
            Try
                ' The column is double in Jet version tables. Option Strict Off lets the value
                ' convert implicitly to the Integer field.
                If Not IsDBNull(Dr.Item("VersionNumber")) Then DBVersion = Dr.Item("VersionNumber")
                Dr.Close()

                If DBVersion = ExpectedDBVersion Then
                    'The Versions are the same.
                    Return 0   'No Need to update the database
                ElseIf DBVersion > ExpectedDBVersion Then
                    'Database Version is Higher than Expected Database Version!

                    Return -1
                End If
                'Now Lets Update the Database to the newer version.
                Return 1
            Catch ex As Exception
                ' Any failure while reading the value is reported as needing an upgrade.
                Dr.Close()
                Return 1
            End Try
        Else
            'No recs in Version table
            Dr.Close()
            ' A version table with no rows gets the same code as a newer database, so Open refuses
            ' it.
            Return -1
        End If

    End Function

    ''' <summary>
    ''' Brings an older schema up to ExpectedDBVersion. The blocks are separate If statements rather
    ''' than ElseIf, so each one that raises DBVersion lets the next one run too. A file at version
    ''' 5 therefore runs 5 to 6, 6 to 7 and so on up to 14 in one call. Each block writes its target
    ''' number into the version table first and then changes the schema. Every statement goes
    ''' through GenNonQuerySql, which reports and absorbs its own SQL errors, so only exceptions
    ''' from other calls reach the Catch and return False.
    ''' </summary>
    Public Function UpdateDBVersion() As Boolean
        Dim Qry As String

        'Now lets update the database and increament the version.
        Try
            ' Blocks 1 to 7 use the unprefixed table names. Block 7 to 8 renames the tables with a
            ' WS_ prefix, so every later block must use the WS_ names.
            If DBVersion = 1 Then
                DBVersion = 2

                'In Version 1 to Version 2 we:
                '   -Add Version table to matain Database version number. (For any updates to the database later).
                '   -Add Visual Database Privelage Flag in Employees Table.
                '   -Add Visual Database Password in Employees Table.

                Qry = "CREATE TABLE Version( VersionNumber double,Company_Code varchar(12) Null)"
                GenNonQuerySql(Qry)

                ' The new table gets exactly one row, and the later Update statements change that
                ' row without a Where clause.
                Qry = "Insert into Version (VersionNumber,Company_Code) values (" + DBVersion.ToString + ",'')"
                GenNonQuerySql(Qry)

                Qry = "Alter Table Employees Add InternetDisplayPrivilege int Null Default 1"
                GenNonQuerySql(Qry)

                Qry = "Alter Table Employees Add InternetPassword varchar(25) Null "
                GenNonQuerySql(Qry)
            End If
            If DBVersion = 2 Then
                DBVersion = 3

                ' The Update has no Where clause, so it sets the number on the single row in the
                ' table.
                Qry = "Update Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                ' OLEObject is a Jet type name. The blocks before version 9 only build Jet syntax.
                Qry = "Alter Table Employees Add Image_Content OLEObject Null "
                GenNonQuerySql(Qry)
                Qry = "Alter Table Employees Add Image_Size int Null "
                GenNonQuerySql(Qry)
            End If
            If DBVersion = 3 Then
                DBVersion = 4
                Qry = "Update Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                Qry = "Alter Table Employees Add TimeAvailable varchar(15) Null "
                GenNonQuerySql(Qry)
                Qry = "Alter Table Customers Add Loc4 varchar(50) Null "
                GenNonQuerySql(Qry)
                Qry = "Alter Table Customers Add Loc4Directions Memo Null "
                GenNonQuerySql(Qry)

                ' Text(1) with default 'N' gives a one-character flag column. The same pattern is
                ' used for Confirmed, Paid and ReminderSent.
                Qry = "Alter Table Assignments Add Notified Text(1) Null Default 'N'"
                GenNonQuerySql(Qry)
                Qry = "Alter Table Assignments Add Confirmed Text(1) Null Default 'N'"
                GenNonQuerySql(Qry)
                Qry = "Alter Table Assignments Add Paid Text(1) Null Default 'N'"
                GenNonQuerySql(Qry)


            End If
            If DBVersion = 4 Then
                DBVersion = 5
                Qry = "Update Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                Qry = "Alter Table Sites Add StreetAddr varchar(50) Null "
                GenNonQuerySql(Qry)
                Qry = "Alter Table Sites Add City varchar(50) Null "
                GenNonQuerySql(Qry)
                Qry = "Alter Table Sites Add State varchar(50) Null "
                GenNonQuerySql(Qry)
                Qry = "Alter Table Sites Add Zip varchar(25) Null "
                GenNonQuerySql(Qry)


            End If
            If DBVersion = 5 Then
                DBVersion = 6
                Qry = "Update Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                Qry = "Alter Table Assignments Add ReminderSent Text(1) Null Default 'N'"
                GenNonQuerySql(Qry)


            End If
            If DBVersion = 6 Then
                DBVersion = 7
                Qry = "Update Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                ' Changes the existing Comments column to varchar(255) instead of adding a new
                ' one.
                Qry = "Alter Table Jobs Alter Column Comments varchar(255) Null "
                GenNonQuerySql(Qry)

            End If
            If DBVersion = 7 Then
                DBVersion = 8
                Qry = "Update Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                ' RenameTables works through its own ADO connection to the file, so the OleDb
                ' connection is closed first and reopened afterward. The result of the reopen is
                ' not checked here.
                CloseDB()

                ' After this call, Version has become WS_Version, which is why the next block
                ' updates WS_Version.
                RenameTables()

                OpenDB()

                Qry = "Alter Table WS_Employees Add LastLoginDate DateTime Null "
                GenNonQuerySql(Qry)

            End If
            If DBVersion = 8 Then
                DBVersion = 9
                Qry = "Update WS_Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                'Add the Multi-Company Table
                Qry = "CREATE TABLE WS_Companys( Cmp_ID AUTOINCREMENT PRIMARY KEY,Company_Code varchar(12) Null)"
                GenNonQuerySql(Qry)

                Qry = "Insert into WS_Companys (Company_Code) values ('1')"
                GenNonQuerySql(Qry)

                ' Points the preference methods of this object at the company just created.
                Cmp_ID = 1
                AddCmp_ID("WS_Employees")
                AddCmp_ID("WS_Customers")
                AddCmp_ID("WS_Sites")
                AddCmp_ID("WS_Jobs")
                AddCmp_ID("WS_Assignments")
                AddCmp_ID("WS_Teams")
                AddCmp_ID("WS_TeamMems")
                AddCmp_ID("WS_Preferences")
                ' Every data table, including preferences and unavailable days, is stamped with
                ' company 1 so that existing rows belong to the single company.
                AddCmp_ID("WS_UnAvailableDays")

            End If
            If DBVersion = 9 Then
                DBVersion = 10


                Qry = "Update WS_Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                'Add the WS_Announcements Table
                If IsDBSqlServer() Then
                    Qry = "CREATE TABLE WS_Announcements(Ann_ID [int] IDENTITY(1,1) NOT NULL,EmpAuthor_ID [int] NOT NULL,Ann_Date [DateTime] NULL,Message [nvarchar](max) Null, Ann_Hide [char] Null, Cmp_ID [int] NOT NULL) ON [PRIMARY]"
                Else
                    Qry = "CREATE TABLE WS_Announcements(Ann_ID AUTOINCREMENT PRIMARY KEY,EmpAuthor_ID int NOT NULL,Ann_Date DateTime NULL,Message Memo Null, Ann_Hide varchar(1) Null, Cmp_ID int NOT NULL default 1) "
                End If
                GenNonQuerySql(Qry)

            End If
            If DBVersion = 10 Then
                DBVersion = 11

                'Need the PartialDay, StartTime, and EndTime fields to be added to WS_UnAvailableDays table.

                Qry = "Update WS_Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                Qry = "Alter Table WS_UnAvailableDays Add PartialDay int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_UnAvailableDays Add StartTime DateTime Null "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_UnAvailableDays Add EndTime DateTime Null "
                GenNonQuerySql(Qry)

                ' Sets PartialDay on every existing row, so rows that were present before the
                ' column was added hold 0, however the engine applied the column default.
                Qry = "Update WS_UnAvailableDays Set PartialDay=0 "
                GenNonQuerySql(Qry)

            End If
            If DBVersion = 11 Then
                DBVersion = 12

                'Need to Add the DID field in each table

                Qry = "Update WS_Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                ' Adds a DID column to each of the eight data tables, then adds one counter column
                ' per table to WS_Companys: EmpDID for employees, TeamDID for teams, and so on.
                Qry = "Alter Table WS_Employees Add DID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Teams Add DID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_TeamMems Add DID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Customers Add DID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Sites Add DID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Jobs Add DID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Assignments Add DID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Announcements Add DID int Null Default 0 "
                GenNonQuerySql(Qry)

                Qry = "Alter Table WS_Companys Add EmpDID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Companys Add TeamDID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Companys Add TmemDID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Companys Add CustDID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Companys Add SiteDID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Companys Add JobDID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Companys Add AssDID int Null Default 0 "
                GenNonQuerySql(Qry)
                Qry = "Alter Table WS_Companys Add AnnDID int Null Default 0 "
                GenNonQuerySql(Qry)

                'Initialize existing record DIDs to match the current Employees_ID, Teams ID's, etc.
                Qry = "UPDATE WS_Employees Set DID = Employee_ID"
                GenNonQuerySql(Qry)
                Qry = "UPDATE WS_Teams Set DID = Team_ID"
                GenNonQuerySql(Qry)
                Qry = "UPDATE WS_TeamMems Set DID = TeamMem_ID"
                GenNonQuerySql(Qry)
                Qry = "UPDATE WS_Customers Set DID = Customer_ID"
                GenNonQuerySql(Qry)
                Qry = "UPDATE WS_Sites Set DID = Site_ID"
                GenNonQuerySql(Qry)
                Qry = "UPDATE WS_Jobs Set DID = Job_ID"
                GenNonQuerySql(Qry)
                Qry = "UPDATE WS_Assignments Set DID = Assign_ID"
                GenNonQuerySql(Qry)
                Qry = "UPDATE WS_Announcements Set DID = Ann_ID"
                GenNonQuerySql(Qry)

                'Setup the maximum DID in the Companys Table, 
                '   should be for each Company, each Table should have a record
                '   unless a company deletes that last record in a table.
                SetMaxDIDs()
            End If
            If DBVersion = 12 Then
                CloseDB()     'Needed to close database and reopen so that 
                OpenDB()      '   new fields will be include in Schema.

                DBVersion = 13

                'Need to Add the EmpHrlyRate field in Assignments Table
                '   This will preserver Employee has an employee, but has
                '   been rate up or down thus changing the hourly rate in the 
                '   Employee table.
                '   Note: We may want to add this as a selected field in the 
                '       Assignments report of changes, so documentation is available.
                '       
                Qry = "Update WS_Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                ' IIf picks the floating-point type name for the engine, and both branches are
                ' strings that are joined into the statement.
                Qry = "Alter Table WS_Assignments Add EmpHrlyRate " + _
                                  IIf(bIsDbSqlServer, "[float]", "double") + _
                                  " Null Default 0  "
                GenNonQuerySql(Qry)

                'Fill in the EmpHrlRate field with the current Employee's rate in the Assignments Table
                If bIsDbSqlServer Then
                    ' SQL Server needs UPDATE ... FROM with an alias, while Jet puts the join in
                    ' the UPDATE clause. With the left join, an assignment whose Employee_ID has
                    ' no employee row gets Null instead of a rate.
                    Qry = "Update A Set A.EmpHrlyRate=E.HourlyRate From WS_Assignments A left join WS_Employees E " & _
                                     "on A.Employee_ID=E.Employee_ID "
                Else
                    Qry = "UPDATE WS_Assignments A left join WS_Employees E " & _
                                     "on A.Employee_ID=E.Employee_ID Set A.EmpHrlyRate=E.HourlyRate "
                End If
                GenNonQuerySql(Qry)
            End If
            ' Final step. It adds FlatRateFee to WS_Jobs, using the same engine-specific type
            ' choice as the previous block.
            If DBVersion = 13 Then  'Need to add Field FlatRateFee in Jobs Table.
                DBVersion = 14

                Qry = "Update WS_Version Set VersionNumber=" + DBVersion.ToString
                GenNonQuerySql(Qry)

                Qry = "Alter Table WS_Jobs Add FlatRateFee " + _
                                  IIf(bIsDbSqlServer, "[float]", "double") + _
                                  " Null Default 0  "
                GenNonQuerySql(Qry)

            End If

        Catch ex As Exception
            ' By this point, DBVersion and the stored number may already show a partly finished
            ' block, because each block writes its number before changing the schema.
            MessageBox.Show("Database Update problems: " & ex.Message, "Update Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
            ' Something wrong trying to update the database.
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Fills the DID counter columns of WS_Companys. For each company row, it asks GetMaxDID for
    ''' the highest DID in each of the eight tables and writes that number into the matching column.
    ''' An empty WS_Companys means the loop does nothing, and a company with no rows in a table gets
    ''' 0 for that counter.
    ''' </summary>
    Public Sub SetMaxDIDs()
        'Setup the maximum DID in the Companys Table, 
        '   should be for each Company, each Table should have a record
        '   unless a company deletes that last record in a table.
        Dim dtCmp As DataTable = GetTab("Select Cmp_ID from WS_Companys", "Cmp_IDs")
        Dim Qry As String
        Dim ICmp As Integer
        For Each CmpRow As DataRow In dtCmp.Rows
            ' The value comes from the row as Object and is converted to Integer implicitly under
            ' Option Strict Off.
            ICmp = CmpRow(0)

            ' GetMaxDID returns a string, so it can be joined straight into the UPDATE text.
            Qry = "UPDATE WS_Companys Set EmpDID = " & _
                GetMaxDID("WS_Employees", ICmp) & _
                " Where WS_Companys.Cmp_ID=" & ICmp.ToString
            GenNonQuerySql(Qry)

            Qry = "UPDATE WS_Companys Set TeamDID = " & _
                GetMaxDID("WS_Teams", ICmp) & _
                " Where WS_Companys.Cmp_ID=" & ICmp.ToString
            GenNonQuerySql(Qry)

            Qry = "UPDATE WS_Companys Set TmemDID = " & _
                GetMaxDID("WS_TeamMems", ICmp) & _
                " Where WS_Companys.Cmp_ID=" & ICmp.ToString
            GenNonQuerySql(Qry)

            Qry = "UPDATE WS_Companys Set CustDID = " & _
                GetMaxDID("WS_Customers", ICmp) & _
                " Where WS_Companys.Cmp_ID=" & ICmp.ToString
            GenNonQuerySql(Qry)

            Qry = "UPDATE WS_Companys Set SiteDID = " & _
                GetMaxDID("WS_Sites", ICmp) & _
                " Where WS_Companys.Cmp_ID=" & ICmp.ToString
            GenNonQuerySql(Qry)

            Qry = "UPDATE WS_Companys Set JobDID = " & _
                GetMaxDID("WS_Jobs", ICmp) & _
                " Where WS_Companys.Cmp_ID=" & ICmp.ToString
            GenNonQuerySql(Qry)

            Qry = "UPDATE WS_Companys Set AssDID = " & _
                GetMaxDID("WS_Assignments", ICmp) & _
                " Where WS_Companys.Cmp_ID=" & ICmp.ToString
            GenNonQuerySql(Qry)

            Qry = "UPDATE WS_Companys Set AnnDID = " & _
                GetMaxDID("WS_Announcements", ICmp) & _
                " Where WS_Companys.Cmp_ID=" & ICmp.ToString
            GenNonQuerySql(Qry)
        Next
    End Sub
    ''' <summary>
    ''' Returns the highest DID in strTbl for one company, as a string. Max over no matching rows
    ''' still returns one row holding Null, and the IsDBNull test turns that into "0". The local Dr
    ''' hides the shared field, so the shared reader is not affected, but GenGetReader still
    ''' replaces the shared cmd.
    ''' </summary>
    Public Function GetMaxDID(ByRef strTbl As String, ByRef IChpID As Integer) As String
        Dim IMaxDID As Integer = 0
        Dim Dr As OleDbDataReader = GenGetReader("Select Max(DID) as MaxDID from " & strTbl _
           & " where Cmp_ID=" & IChpID.ToString)
        ' HasRows also guards against an empty result before Read is called.
        If Dr.HasRows Then
            Dr.Read()
            If Not IsDBNull(Dr(0)) Then IMaxDID = Dr(0)
        End If
        Dr.Close()

        Return IMaxDID.ToString
    End Function

    ''' <summary>
    ''' Adds the WS_ prefix to the ten original table names through an ADOX catalog on a separate
    ''' ADODB connection to the Jet file. It needs the OleDb connection closed beforehand, as the
    ''' version 7 to 8 upgrade does. As a side effect, it sets strCnn to the Jet string.
    ''' </summary>
    Public Sub RenameTables()
        Dim Cat As ADOX.Catalog = New ADOX.Catalog
        Dim cnnA As ADODB.Connection = New ADODB.Connection
        Dim TblName As String = ""
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DbName
        ' The names before the rename. Version becomes WS_Version, which the blocks from version 8
        ' onward depend on.
        Dim OldTableNames() As String = New String() _
                     {"Employees", "Customers", "Sites", "Jobs", _
                      "Assignments", "Teams", "TeamMems", "Preferences", _
                       "UnAvailableDays", "Version"}
        cnnA.ConnectionString = strCnn
        cnnA.Open()

        Cat.ActiveConnection = cnnA
        Try
            ' The Try wraps the whole loop, so the first failure stops the loop. Tables renamed
            ' before it keep their new names, and those after it keep their old ones. TblName
            ' still holds the failing name for the message.
            For Each TblName In OldTableNames
                ' Setting Name on a catalog table renames it in the file.
                Cat.Tables(TblName).Name = "WS_" + TblName
            Next
        Catch ex As Exception
            MessageBox.Show("Problem renaming table '" + TblName + "': " + ex.Message)
        End Try

        ' Closes the ADO connection so that OpenDB can reopen the file through OleDb afterward.
        cnnA.Close()
        Cat = Nothing
        cnnA = Nothing
    End Sub

    ''' <summary>
    ''' Adds a non-null Cmp_ID column with default 1 to a table, then sets it to 1 on every row, so
    ''' existing rows belong to company 1. SQL errors are reported by GenNonQuerySql, and the result
    ''' is True in every case.
    ''' </summary>
    Public Function AddCmp_ID(ByVal strTable As String) As Boolean
        Dim Qry = "Alter Table " + strTable + " Add Cmp_ID int not Null Default 1 "
        GenNonQuerySql(Qry)
        Qry = "Update " + strTable + " Set Cmp_ID=1 "
        GenNonQuerySql(Qry)

        Return True
    End Function

    ''' <summary>
    ''' Creates WS_Version with a double column, inserts ExpectedDBVersion, and closes the
    ''' connection, so the caller must reopen before querying.
    ''' </summary>
    Public Sub AddVersionTable()

        OpenDB()
        Dim Qry As String = "CREATE TABLE WS_Version( VersionNumber double,Company_Code varchar(12) Null)"
        GenNonQuerySql(Qry)

        Qry = "Insert into WS_Version (VersionNumber,Company_Code) values (" + ExpectedDBVersion.ToString + ",'')"
        GenNonQuerySql(Qry)
        CloseDB()

    End Sub
    ''' <summary>
    ''' Makes sure the Jet file has WS_UnAvailableDays. Looking up the table in the catalog throws
    ''' when it is absent, and the Catch then builds the table. It already has PartialDay,
    ''' StartTime, EndTime and Cmp_ID, so it matches the shape the later upgrades give this table.
    ''' If the table already exists, nothing changes.
    ''' </summary>
    Public Sub AddUnAvailableDaysTable()

        Dim ADOTbl As ADOX.Table
        Dim Cat As ADOX.Catalog = New ADOX.Catalog
        Dim cnnA As ADODB.Connection = New ADODB.Connection

        ' Opens the file through the Jet provider from DbName, separately from cnn, which Open
        ' closes before calling this.
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DbName
        cnnA.ConnectionString = strCnn
        cnnA.Open()

        Cat.ActiveConnection = cnnA

        Try

            ADOTbl = Cat.Tables("WS_UnAvailableDays")
        Catch ex As Exception

            ADOTbl = New ADOX.Table
            ADOTbl.Name = "WS_UnAvailableDays"
            ADOTbl.Columns.Append("Employee_ID", ADOX.DataTypeEnum.adInteger)
            ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
            ADOTbl.Columns.Append("UnAvailableDay", ADOX.DataTypeEnum.adDate)
            ADOTbl.Columns.Append("PartialDay", ADOX.DataTypeEnum.adInteger)
            ADOTbl.Columns.Append("StartTime", ADOX.DataTypeEnum.adDate)
            ADOTbl.Columns.Append("EndTime", ADOX.DataTypeEnum.adDate)

            ' Appending the table to the catalog creates it in the file.
            Cat.Tables.Append(ADOTbl)

        End Try
        cnnA.Close()

        Cat = Nothing
        cnnA = Nothing
    End Sub
    ''' <summary>
    ''' Reads every Valu stored under key EECat for the current Cmp_ID into Flds, growing the array
    ''' by one element per row. For example, three rows give Flds(0) to Flds(2). With no rows, Flds
    ''' is left with one element holding Nothing. The query has no Order By, so the engine decides
    ''' the row order. It returns False only when the query cannot run.
    ''' </summary>
    Public Function GetCatFlds(ByVal EECat As String, ByRef Flds() As String) As Boolean
        Dim i As Integer = 0
        ' OleDb binds ? placeholders by position. The key is passed as a parameter, and Cmp_ID,
        ' being an integer, is joined into the text.
        Dim Qry As String = "Select Valu From WS_Preferences where KeyName=? and Cmp_ID=" & Cmp_ID.ToString
        cmd = New OleDbCommand(Qry, cnn)
        ' If() turns a Nothing key into an empty string, so the parameter always has a value.
        cmd.Parameters.AddWithValue("?", If(EECat, ""))

        Try
            Dr = cmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show("Unable to read Preferences Table in Database." _
                             + vbCrLf + _
                             "Table may be in Edit mode, or" _
                             + vbCrLf + _
                             "Database may not be a Work Scheduler Database." _
                         , "Database Preferences Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        i = 0
        ' Resets the caller's array before filling it, so results from an earlier call do not
        ' remain.
        ReDim Flds(0)
        Do Until Not Dr.Read
            i = i + 1
            ReDim Preserve Flds(i - 1)
            Flds(i - 1) = Dr.Item("Valu")
        Loop
        Dr.Close()

        Return True
    End Function
    ''' <summary>
    ''' Replaces the stored list for key EECat. It deletes every row for that key and company, then
    ''' inserts one row per array element in array order. The loop runs from 1 to the upper bound
    ''' plus 1 and indexes with i - 1, so an array of three elements inserts Flds(0), Flds(1) and
    ''' Flds(2). If an insert fails, the method returns at once, with the old rows already deleted
    ''' and only the earlier new rows written.
    ''' </summary>
    Public Function PutCatFlds(ByVal EECat As String, ByRef Flds() As String) As Boolean
        'OK, we have an array of fields, lets update the database with them.

        Dim i As Integer
        ' The delete runs before any insert, so the stored list never mixes old and new values for
        ' this key.
        Dim Qry As String = "Delete from WS_Preferences where KeyName=? and Cmp_ID=" & Cmp_ID.ToString
        cmd = New OleDbCommand(Qry, cnn)
        cmd.CommandText = Qry
        cmd.Parameters.AddWithValue("?", If(EECat, ""))
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error deleting Preferences Columns for " & EECat & " ." + vbCrLf + ex.Message, "Error deleting Preferences.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        For i = 1 To Flds.GetUpperBound(0) + 1
            'Insert a new record into the database
            Qry = "Insert into WS_Preferences (Cmp_ID,KeyName,Valu) values (" & Cmp_ID.ToString & ",?,?)"
            cmd = New OleDbCommand(Qry, cnn)
            cmd.Parameters.AddWithValue("?", If(EECat, ""))
            ' A Nothing element is stored as an empty string.
            cmd.Parameters.AddWithValue("?", If(Flds(i - 1), ""))
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Unable to write to Preferences Table in Database." _
                                 + vbCrLf + _
                                 "Table may be in Edit mode, or" _
                                 + vbCrLf + _
                                 "Database may not be a Work Scheduler Database." _
                         , "Database Preferences Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        Next

        Dr.Close()

        Return True
    End Function

    ''' <summary>
    ''' Returns the stored Valu for KeyName under the current Cmp_ID. If there is no row, it returns
    ''' Deflt. If the row exists but Valu is Null, it returns an empty string, not Deflt, because
    ''' the result starts as "". When the query fails, it shows a message and returns Deflt.
    ''' </summary>
    Public Function ReadDb(ByVal KeyName As String, ByVal Deflt As String) As String
        ReadDb = ""
        Dim Qry As String = "Select Valu From WS_Preferences where KeyName=? and Cmp_ID=" & Cmp_ID.ToString
        cmd = New OleDbCommand(Qry, cnn)
        cmd.Parameters.AddWithValue("?", If(KeyName, ""))

        Try
            Dr = cmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show("Unable to read Preferences Table in Database." _
                             + vbCrLf + _
                             "Table may be in Edit mode, or" _
                             + vbCrLf + _
                             "Database may not be a Work Scheduler Database." _
                         , "Database Preferences Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Deflt
        End Try

        ' Only the first matching row is used if the key appears more than once.
        If Dr.Read Then
            If Not IsDBNull(Dr.Item("Valu")) Then
                ReadDb = Dr.Item("Valu")
            End If
        Else
            ReadDb = Deflt
        End If
        Dr.Close()

    End Function

    ''' <summary>
    ''' Saves a preference by updating first and inserting only when the update touched no rows.
    ''' Every existing row with that key for the company is updated. An error in the update is not
    ''' caught here and reaches the caller. An error in the insert shows a message and returns
    ''' False.
    ''' </summary>
    Public Function WriteDb(ByVal KeyName As String, ByVal Valu As String) As Boolean

        Dim Qry As String = "Update WS_Preferences Set Valu=? Where KeyName=? and Cmp_ID=" + Cmp_ID.ToString
        cmd = New OleDbCommand(Qry, cnn)
        cmd.CommandText = Qry
        ' The update text has Valu before KeyName, so the value parameter is added first.
        cmd.Parameters.AddWithValue("?", If(Valu, ""))
        cmd.Parameters.AddWithValue("?", If(KeyName, ""))
        If cmd.ExecuteNonQuery = 0 Then 'If this Employee does not have this PreferencesID, create one.
            'Insert a new record into the database
            Qry = "Insert into WS_Preferences (Cmp_ID,KeyName,Valu) values (" + Cmp_ID.ToString + ",?,?)"
            cmd = New OleDbCommand(Qry, cnn)
            cmd.CommandText = Qry
            ' The insert lists KeyName before Valu, the reverse of the update, so these two
            ' parameters are added in the opposite order.
            cmd.Parameters.AddWithValue("?", If(KeyName, ""))
            cmd.Parameters.AddWithValue("?", If(Valu, ""))
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Unable to Update Preferences Table in Database." _
                                + vbCrLf + _
                                "Table may be in Edit mode, or" _
                                + vbCrLf + _
                                "Database may not be a Work Scheduler Database." + ex.Message _
                     , "Database Preferences Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End If

        Return True
    End Function
    ''' <summary>
    ''' Opens a new connection into cnn and reports success through bDBOpen and the return value.
    ''' For Jet, it builds the connection string from DbName. For SQL Server, it uses whatever
    ''' strCnn holds, which lets CreateDatabase switch it to master first. The wait cursor is reset
    ''' on both the error path and the normal path.
    ''' </summary>
    Public Function OpenDB() As Boolean
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If Not bIsDbSqlServer Then
            SSServer = ""
            strCnn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DbName
        End If
        cnn = New OleDbConnection
        cnn.ConnectionString = strCnn
        Try
            cnn.Open()
            bDBOpen = True
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show("Problem Opening Database: " + ex.Message, "Problem Opening Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bDBOpen = False
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Return bDBOpen
    End Function
    ''' <summary>
    ''' Closes the shared reader, command and connection, then clears bDBOpen. The fields still
    ''' refer to the disposed objects, so OpenDB must run before any further query.
    ''' </summary>
    Public Sub CloseDB()

        If Dr IsNot Nothing Then
            Dr.Close()
            Dr.Dispose()
        End If
        If cmd IsNot Nothing Then cmd.Dispose()
        If cnn IsNot Nothing Then
            cnn.Close()
            cnn.Dispose()
        End If
        bDBOpen = False
    End Sub

    ''' <summary>
    ''' Runs a statement on cnn and returns the number of affected rows. On error, it shows the
    ''' message and returns the default 0, so a failed statement and one that touched no rows both
    ''' give 0. Callers such as UpdateDBVersion and CreateDatabase therefore carry on after a failed
    ''' statement.
    ''' </summary>
    Public Function GenNonQuerySql(ByVal Sql As String) As Integer
        cmd = New OleDbCommand(Sql, cnn)
        cmd.CommandText = Sql
        Try
            GenNonQuerySql = cmd.ExecuteNonQuery()
            cmd.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error in sql command: " + ex.Message, "Sql Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function
    ''' <summary>
    ''' Returns an open reader for Sql, or Nothing after showing a message if the command fails. The
    ''' caller must close the reader and must check for Nothing before using it.
    ''' </summary>
    Public Function GenGetReader(ByVal Sql As String) As OleDbDataReader
        GenGetReader = Nothing
        cmd = New OleDbCommand(Sql, cnn)
        Try
            GenGetReader = cmd.ExecuteReader
            cmd.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error in sql command: " + ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Fills a new DataSet with one table named setName. Errors are not caught here and reach the
    ''' caller.
    ''' </summary>
    Public Function GetDS(ByVal strQry As String, ByVal setName As String) As DataSet
        Dim DA As OleDbDataAdapter = New OleDbDataAdapter(strQry, cnn)
        GetDS = New DataSet
        DA.Fill(GetDS, setName)
    End Function
    ''' <summary>
    ''' Returns the first table filled by the query, or Nothing if the fill produced none.
    ''' SetMaxDIDs, NRSTablesExisting and CreateDatabase read its Rows directly. Fill errors reach
    ''' the caller.
    ''' </summary>
    Public Function GetTab(ByVal strQry As String, ByVal setName As String) As DataTable
        Dim DA As OleDbDataAdapter = New OleDbDataAdapter(strQry, cnn)
        Dim DSet As DataSet = New DataSet
        GetTab = Nothing
        DA.Fill(DSet, setName)
        If DSet.Tables.Count > 0 Then
            GetTab = DSet.Tables(0)
        End If

        DSet.Dispose()
        DA.Dispose()
    End Function

    Public Sub AddParameter()

    End Sub
    ''' <summary>
    ''' Loads an employee's picture. The stored bytes are copied into a MemoryStream and decoded
    ''' with Image.FromStream, and the result is copied into a new Bitmap so that the returned image
    ''' does not depend on the stream. It returns Nothing when the ID is 0 or less, the column is
    ''' Null, or the stored array is empty.
    ''' </summary>
    Public Function GetImageFromDatabase(ByVal Employee_ID As Integer) As System.Drawing.Image

        Dim Qry As String
        Dim Dr As OleDbDataReader
        Dim Img As System.Drawing.Image = Nothing
        Dim blob() As Byte = Nothing
        Dim dstream As IO.MemoryStream = New IO.MemoryStream

        If Employee_ID > 0 Then
            Qry = "Select Image_Content from WS_Employees where Employee_ID =" & Employee_ID.ToString
            cmd = New OleDbCommand(Qry, cnn)
            cmd.CommandType = CommandType.Text
            ' The reader comes from GenGetReader, which replaces cmd, and the local Dr keeps the
            ' shared reader field untouched.
            Dr = GenGetReader(Qry)
            Dr.Read()
            If Dr("Image_Content") IsNot DBNull.Value Then
                blob = Dr("Image_Content")
                If blob.Length > 0 Then
                    dstream = New MemoryStream(blob.Length)
                    dstream.Write(blob, 0, blob.Length)
                    ' Writing leaves the stream position at the end, so it is moved back to the
                    ' start before decoding.
                    dstream.Seek(0, SeekOrigin.Begin)
                    Img = New System.Drawing.Bitmap(System.Drawing.Image.FromStream(dstream))

                End If
            End If
            Dr.Close()
            Dr.Dispose()
            cmd.Dispose()
        End If

        Return Img
    End Function

    Public Function IsDBSqlServer() As Boolean
        Return bIsDbSqlServer
    End Function
    ''' <summary>
    ''' Returns SQL text that formats the column expression fld as a string. IFormat 1 or 2 gives a
    ''' date and 3 gives a time, and any other value gives "". For example, on Jet with the default
    ''' pattern, "J.JobStartDate" becomes Format$(J.JobStartDate,'mm/dd/yy'). On SQL Server, each
    ''' listed display pattern maps to a Convert style, and any other pattern falls back to style 1.
    ''' </summary>
    Public Function SqlFormatDate(ByVal fld As String, ByVal IFormat As Integer) As String
        SqlFormatDate = ""

        Select Case IFormat
            Case 1, 2
                If IsDBSqlServer() Then
                    Select Case Display_mmddyy
                        Case "MM/dd/yy"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 1)"
                        Case "MM/dd/yyyy"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 101)"
                        Case "yy/MM/dd"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 11)"
                        Case "yyyy/MM/dd"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 111)"
                        Case "dd/MM/yy"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 3)"
                        Case "dd/MM/yyyy"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 103)"
                        Case Else
                            SqlFormatDate = "Convert(varchar, " & fld & ", 1)"
                    End Select
                Else
                    SqlFormatDate = "Format$(" & fld & ",'" & Display_mmddyy & "')"
                End If

            Case 3
                If IsDBSqlServer() Then
                    ' Style 100 ends with the time of day and AM/PM, and Right(..., 7) keeps just
                    ' those last seven characters.
                    SqlFormatDate = "Right(Convert(varchar, " & fld & ", 100), 7)"

                Else
                    SqlFormatDate = "Format$(" & fld & ",'hh:mm am/pm')"

                End If
        End Select

    End Function
    ''' <summary>
    ''' Returns SQL text converting an integer expression to trimmed text. varchar(11) fits every
    ''' int value, since -2147483648 is 11 characters.
    ''' </summary>
    Public Function SqlInt2String(ByVal fld As String) As String
        SqlInt2String = ""
        If IsDBSqlServer() Then
            SqlInt2String = "RTrim(Cast(" & fld & " as varchar(11)))"
        Else
            SqlInt2String = "RTrim(CStr(" & fld & "))"
        End If
    End Function
    ''' <summary>
    ''' Returns SQL text formatting a number with two decimals. IFormat 1 to 3 differ only in the
    ''' number of # placeholders on Jet, while SQL Server uses the same decimal(10,2) cast for all
    ''' three. Any other IFormat gives "". The largest decimal(10,2) value, 99999999.99, is 11
    ''' characters, and a minus sign brings it to the 12 that the varchar holds.
    ''' </summary>
    Public Function SqlFormatDbl(ByVal fld As String, ByVal IFormat As Integer) As String
        SqlFormatDbl = ""

        Select Case IFormat
            Case 1  '12.34
                If IsDBSqlServer() Then
                    SqlFormatDbl = "cast(convert (decimal(10,2), " & fld & ") as varchar(12))"
                Else
                    SqlFormatDbl = "Format$(" & fld & ",'####.00')"
                End If

            Case 2  '123456.78
                If IsDBSqlServer() Then
                    SqlFormatDbl = "cast(convert (decimal(10,2), " & fld & ") as varchar(12))"
                Else
                    SqlFormatDbl = "Format$(" & fld & ",'######.00')"
                End If

            Case 3  '12345.67
                If IsDBSqlServer() Then
                    SqlFormatDbl = "cast(convert (decimal(10,2), " & fld & ") as varchar(12))"
                Else
                    SqlFormatDbl = "Format$(" & fld & ",'#########.00')"
                End If

        End Select
    End Function
    ''' <summary>
    ''' Returns a date literal for the current engine: quoted text for SQL Server and #...# for Jet,
    ''' both built from Sql_mmddyy. In a .NET format pattern, "/" stands for the current culture's
    ''' date separator.
    ''' </summary>
    Public Function SqlDate(ByVal dte As Date) As String
        Dim Dstr As String = Format(dte, Sql_mmddyy)
        If IsDBSqlServer() Then
            SqlDate = "'" + Dstr + "'"
        Else
            SqlDate = "#" + Dstr + "#"
        End If
    End Function
    ''' <summary>
    ''' Same as SqlDate, but it includes hour, minute and the AM/PM designator from Sql_mmddyy_hhmm.
    ''' </summary>
    Public Function SqlDateTime(ByVal dte As Date) As String
        Dim Dstr As String = Format(dte, Sql_mmddyy_hhmm)
        If IsDBSqlServer() Then
            SqlDateTime = "'" + Dstr + "'"
        Else
            SqlDateTime = "#" + Dstr + "#"
        End If
    End Function
    ''' <summary>
    ''' Wraps an SQL expression, not a value, in the engine's conversion to a date. Callers must
    ''' pass a literal already quoted or delimited.
    ''' </summary>
    Public Function SqlCDate(ByVal Str As String) As String
        If IsDBSqlServer() Then
            SqlCDate = "Convert(Datetime," & Str & ")"
        Else
            SqlCDate = "CDate(" & Str & ")"
        End If
    End Function
    ''' <summary>
    ''' Builds a conditional expression: CASE WHEN on SQL Server and iif on Jet. The three arguments
    ''' are SQL text, so callers quote any literals themselves. For example,
    ''' Sqliif(SqlIsNull("E.Email"), "''", "E.Email") gives an empty string for a missing email.
    ''' </summary>
    Public Function Sqliif(ByVal strbExp As String, ByVal strTrue As String, ByVal strFalse As String) As String
        If IsDBSqlServer() Then
            Sqliif = "Case When " & strbExp & " Then " & strTrue & " Else " & strFalse & " End "
        Else
            Sqliif = "iif(" & strbExp & ", " & strTrue & ", " & strFalse & ") "
        End If
    End Function
    ''' <summary>
    ''' Returns fld, or NewValue when fld is Null: ISNULL on SQL Server and iif(isnull()) on Jet.
    ''' fld appears twice in the Jet form, so it should be a column or a side-effect-free
    ''' expression.
    ''' </summary>
    Public Function SqlNvl(ByVal fld As String, ByVal NewValue As String) As String
        If IsDBSqlServer() Then
            SqlNvl = "ISNULL(" & fld & "," & NewValue & ") "
        Else
            SqlNvl = "iif(isnull(" & fld & "), " & NewValue & ", " & fld & ") "
        End If
    End Function
    ''' <summary>
    ''' Same as the overload above, with an "as NewFldName" alias added for use in a select list.
    ''' </summary>
    Public Function SqlNvl(ByVal fld As String, ByVal NewValue As String, ByVal NewFldName As String) As String
        If IsDBSqlServer() Then
            SqlNvl = "ISNULL(" & fld & "," & NewValue & ") as " & NewFldName & " "
        Else
            SqlNvl = "iif(isnull(" & fld & "), " & NewValue & ", " & fld & ") as " & NewFldName & " "
        End If
    End Function
    ''' <summary>
    ''' Returns a null test usable as a condition: the IS NULL predicate on SQL Server and the
    ''' isnull() function on Jet.
    ''' </summary>
    Public Function SqlIsNull(ByVal fld As String) As String
        If IsDBSqlServer() Then
            SqlIsNull = "(" & fld & " IS NULL)"
        Else
            SqlIsNull = "isnull(" & fld & ") "
        End If
    End Function
    ''' <summary>
    ''' Returns only the function name, so the caller appends the parenthesised argument, as in
    ''' SqlLower() &amp; "(E.Lastname)".
    ''' </summary>
    Public Function SqlLower() As String
        If IsDBSqlServer() Then
            SqlLower = "Lower"
        Else
            SqlLower = "Lcase"
        End If
    End Function
    Public Function SqlUpper() As String
        If IsDBSqlServer() Then
            SqlUpper = "Upper"
        Else
            SqlUpper = "Ucase"
        End If
    End Function
    ''' <summary>
    ''' Counts how many of the ten scheduler table names already exist, through the SQL Server
    ''' sys.tables view, so it only works on a SQL Server connection. Each name found is appended to
    ''' Mess, which is passed by reference and grows from whatever text the caller passed in.
    ''' CreateDatabase reads a result of 10 as all tables present and 0 as none.
    ''' </summary>
    Public Function NRSTablesExisting(ByRef Mess As String) As Integer
        NRSTablesExisting = 0
        Dim Tabs() As String = New String() {"WS_Version", "WS_Employees", "WS_Teams", _
                                 "WS_TeamMems", "WS_Customers", "WS_Sites", _
                                 "WS_Jobs", "WS_Assignments", _
                                 "WS_Preferences", "WS_UnAvailableDays"}

        For Each Tname As String In Tabs
            If GetTab("SELECT * FROM sys.tables WHERE type = 'U' AND name = '" & Tname & "'", "Tables").Rows.Count > 0 Then
                Mess = Mess & Tname & vbCrLf
                NRSTablesExisting = NRSTablesExisting + 1
            End If
        Next

    End Function
    ''' <summary>
    ''' Builds a new schema at ExpectedDBVersion and returns True on success. On SQL Server, with
    ''' bInNewDB set, it connects to master with integrated security and creates the database only
    ''' if it does not already exist. If the database exists, it goes on only when none of the
    ''' scheduler tables are present and the user agrees. Without bInNewDB, it refuses when any of
    ''' the tables already exist. It then runs the CREATE TABLE scripts. On Jet, it creates a new
    ''' file through ADOX and appends each table, then adds the version and company tables through
    ''' OleDb. ADOX and connection errors return False, while SQL script errors are only reported by
    ''' GenNonQuerySql.
    ''' </summary>
    Public Function CreateDatabase(ByVal bInNewDB As Boolean) As Boolean

        Dim Cat As ADOX.Catalog = New ADOX.Catalog
        Dim ADOTbl As ADOX.Table, ADOIdx As ADOX.Index
        Dim Qry As String, Qry2 As String
        Dim Mess As String = ""
        Dim NumTabs As Integer = 0

        Try

            If bIsDbSqlServer Then
                'CREATE A DATABASE AND OPEN IT.

                If bInNewDB Then


                    CloseDB()
                    ' Keeps the caller's connection string so that it can be restored after the
                    ' work on master.
                    Qry2 = strCnn
                    strCnn = "Provider=SQLOLEDB;Server=" & SSServer & ";Integrated security=SSPI;database=master" ' Must open the master database to create new database.
                    OpenDB()

                    ' Single quotes in the name are doubled, so the name stays a single N'...'
                    ' literal.
                    If GetTab("SELECT name FROM master.sys.databases WHERE name = N'" & Replace(DbName, "'", "''") & "'", "Database").Rows.Count > 0 Then
                        'Database already exists, don't create it!
                        '  But we are opening it!

                        CloseDB()
                        strCnn = Qry2

                        OpenDB()

                        NumTabs = NRSTablesExisting(Mess)
                        ' 10 is the number of names NRSTablesExisting checks, so this branch means
                        ' every table is already there.
                        If NumTabs = 10 Then
                            MessageBox.Show("Database and all Work Scheduler Tables already exists on Server " & vbCrLf & vbCrLf & "Server: " & SSServer & vbCrLf & "Database: " & DbName _
                                            & vbCrLf & vbCrLf & "New Database was not Created or Opened." _
                                            , "Database and All Tables already Exist", MessageBoxButtons.OK)

                            Return False
                        ElseIf NumTabs = 0 Then
                            'We don't have any of the Work Scheduler Tables
                            ' Need to double check if the user wants to add a 
                            ' Work Scheduler Database to this location.
                            If MessageBox.Show("Database already exists, but no Work Schedular Tables exist in this database" & vbCrLf & vbCrLf & "Server: " & SSServer & vbCrLf & "Database: " & DbName _
                                            & vbCrLf & vbCrLf & "Did you want to add the Work Scheduler tables to this database?", _
                                            "Database already Exists without Work Scheduler Tables", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
                                ' A Yes answer falls through to the table scripts below, which
                                ' create all tables inside the existing database.
                                Return False
                            End If
                        Else
                            'the database already exists, but some Work Scheduler Tables
                            '   already exist. Need to display which ones and not modify
                            '   the database at all.
                            MessageBox.Show("Database and the some Work Scheduler Tables already exists in this database " & vbCrLf & vbCrLf & "Server: " & SSServer & vbCrLf & "Database: " & DbName _
                                            & vbCrLf & vbCrLf & "The following Work Scheduler database Tables already exist in the database: " & vbCrLf & vbCrLf & Mess & vbCrLf & vbCrLf & "New Database was not Created or Opened." _
                                            , "Database and Some Tables already Exist", MessageBoxButtons.OK)

                            Return False
                        End If
                    Else
                        ' Closing brackets in the name are doubled, so the name stays one
                        ' bracketed identifier. For example, a]b becomes [a]]b].
                        Qry = "CREATE DATABASE [" & Replace(DbName, "]", "]]") & "];"
                        GenNonQuerySql(Qry)

                        ' Reconnects with the saved string, which must name the new database, so
                        ' the tables below are created there and not in master.
                        CloseDB()
                        strCnn = Qry2

                        OpenDB()
                    End If

                Else
                    'Checking First if all the tables already exist.
                    OpenDB()
                    ' NRSTablesExisting needs an open connection to the target database. A result
                    ' of 0 is the only count that reaches the create scripts.
                    NumTabs = NRSTablesExisting(Mess)
                    If NumTabs = 10 Then
                        MessageBox.Show("All Work Scheduler Tables already exists on Server " & vbCrLf & vbCrLf & "Server: " & SSServer & vbCrLf & "Database: " & DbName _
                                        , "Database and All Tables already Exist", MessageBoxButtons.OK)

                        Return False
                    ElseIf NumTabs > 0 Then
                        'the database already exists, but some Work Scheduler Tables
                        '   already exist. Need to display which ones and not modify
                        '   the database at all.
                        MessageBox.Show("Database and the some Work Scheduler Tables already exists in this database " & vbCrLf & vbCrLf & "Server: " & SSServer & vbCrLf & "Database: " & DbName _
                                        & vbCrLf & vbCrLf & "The following Work Scheduler database Tables exist in the database: " & vbCrLf & vbCrLf & Mess _
                                        , "Database and Some Tables already Exist", MessageBoxButtons.OK)

                        Return False
                    End If

                End If


                'END OF SQL SERVER CREATE DATABASE and OPEN.
                'Open the database and create all the tables using SQL Scripts
                '       We are going to permit tables that are note in the database
                '   already to be added to the database. However, we are not going
                '   modify any existing database that has ANY tables existing in
                '   the database.


                Qry = "CREATE TABLE [dbo].WS_Version( VersionNumber int) "
                GenNonQuerySql(Qry)
                ' Inserts ExpectedDBVersion directly, so a new database never runs any of the
                ' upgrade blocks.
                Qry = "Insert into WS_Version (VersionNumber) Values (" & ExpectedDBVersion.ToString & ") "
                GenNonQuerySql(Qry)

                ' WS_Companys is created with the DID counters already in place. On a new table,
                ' the single insert gets Cmp_ID 1 and counters of 0.
                Qry = "CREATE TABLE WS_Companys( Cmp_ID [int] IDENTITY(1,1) NOT NULL,Company_Code varchar(12) Null," & _
                    "EmpDID [int] Null Default 0, TeamDID [int] Null Default 0, TmemDID [int] Null Default 0, " & _
                    "CustDID [int] Null Default 0, SiteDID [int] Null Default 0, JobDID [int] Null Default 0, " & _
                    "AssDID [int] Null Default 0, AnnDID [int] Null Default 0 )"
                GenNonQuerySql(Qry)
                Qry = "Insert into WS_Companys (Company_Code) values ('1')"
                GenNonQuerySql(Qry)

                ' The table scripts include every column the upgrades add, such as DID,
                ' LastLoginDate, EmpHrlyRate and FlatRateFee, so they must be kept in step with
                ' UpdateDBVersion.
                Qry = "CREATE TABLE [dbo].WS_Employees(Employee_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, " & _
                     "Firstname [nvarchar](50) NULL,Lastname [nvarchar](50) Null, StreetAddr [nvarchar](50) Null, " & _
                     "City [nvarchar](50) Null, State [nvarchar](50) Null, Zip [nvarchar](50) Null, " & _
                     "HomePhone [nvarchar](15) Null, WorkPhone [nvarchar](15) Null, CellPhone [nvarchar](15) Null, " & _
                     "StartDate [DateTime] Null, LastLoginDate [DateTime] Null, ActiveFlag [nvarchar](1) Null, " & _
                     "Class [nvarchar](25) Null, DuesPaid [nvarchar](1) Null, FeesOwed [float] Null, " & _
                     "FeesDue [float] Null, MeetingsAttended [int] Null, Email [nvarchar](100) Null, " & _
                     "InternetDisplayPrivilege [int] Null, InternetPassword [nvarchar](25) Null, " & _
                     "Image_Content [Image] Null, Image_Size [int] Null, TimeAvailable [nvarchar](15) Null, " & _
                     "HourlyRate [float] Null, PrimaryTeam_ID [int] NOT NULL,Cmp_ID [int] NOT NULL " & _
                     ") ON [PRIMARY]"
                GenNonQuerySql(Qry)

                Qry = "CREATE TABLE [dbo].WS_Teams(Team_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, " & _
                     "TeamLead_ID [int] NULL,TeamTitle [nvarchar](100) NULL,TeamType [nvarchar](50) Null, " & _
                     "Cmp_ID [int] NOT NULL " & _
                     ") ON [PRIMARY]"
                GenNonQuerySql(Qry)

                Qry = "CREATE TABLE [dbo].WS_Customers(Customer_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, " & _
                       "CustomerName [nvarchar](100) Null, StreetAddr [nvarchar](50) Null, City [nvarchar](50) Null, " & _
                       "State [nvarchar](50) Null, Zip [nvarchar](50) Null, Phone [nvarchar](15) Null, " & _
                       "CustContactFirstName [nvarchar](50) NULL,CustContactLastName [nvarchar](50) Null, " & _
                       "CustContactPhone [nvarchar](15) Null, CustContactCellPhone [nvarchar](15) Null, " & _
                       "Email [nvarchar](100) Null, CustomerType [nvarchar](50) Null, Cmp_ID [int] NOT NULL " & _
                       ") ON [PRIMARY]"
                GenNonQuerySql(Qry)

                Qry = "CREATE TABLE [dbo].WS_Sites(Site_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, " & _
                    "Customer_ID [int] NULL,SiteName [nvarchar](50) NULL,SiteType [nvarchar](50) NULL," & _
                    "Class [nvarchar](25) NULL,SiteContactFirstname [nvarchar](50) NULL," & _
                    "SiteContactLastname [nvarchar](50) Null, SiteContactHomePhone [nvarchar](15) Null, " & _
                    "SiteContactWorkPhone [nvarchar](15) Null, SiteContactCellPhone [nvarchar](15) Null, " & _
                    "SiteContactEmail [nvarchar](50) Null, StreetAddr [nvarchar](50) Null, " & _
                    "City [nvarchar](50) Null, State [nvarchar](50) Null, Zip [nvarchar](50) Null, Cmp_ID [int] NOT NULL " & _
                    ") ON [PRIMARY]"
                GenNonQuerySql(Qry)

                Qry = "CREATE TABLE [dbo].WS_Jobs(Job_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, " & _
                    "JobTitle [nvarchar](100) Null, Site_ID [int] NULL,Team_ID [int] NULL," & _
                    "JobStartDate [DateTime] Null, JobEndDate [DateTime] Null, Status [nvarchar](50) Null, " & _
                    "Comments [nvarchar](255) NULL, FlatRateFee [float] Null, Cmp_ID [int] NOT NULL " & _
                    ") ON [PRIMARY]"
                GenNonQuerySql(Qry)

                Qry = "CREATE TABLE [dbo].WS_Assignments(Assign_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, " & _
                     "Job_ID [int] NOT NULL,Employee_ID [int] Not NULL,Pos [int] Not NULL,Notified [nvarchar](1) Null, " & _
                     "Confirmed [nvarchar](1) Null, ReminderSent [nvarchar](1) Null, Paid [nvarchar](1) Null, HoursWorked [float] Null, " & _
                     "EmpHrlyRate [float] Null, FlatRateFee [float] Null, Cmp_ID [int] NOT NULL" & _
                     ") ON [PRIMARY] "
                GenNonQuerySql(Qry)

                Qry = "CREATE TABLE [dbo].WS_TeamMems(TeamMem_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, " & _
                    "Team_ID [int] NULL,Employee_ID [int] NULL,Cmp_ID [int] NOT NULL " & _
                    ") ON [PRIMARY] "
                GenNonQuerySql(Qry)

                Qry = "CREATE TABLE [dbo].WS_Preferences(Pre_ID [int] IDENTITY(1,1) NOT NULL,KeyName [nvarchar](50) Null, " & _
                    "Valu [nvarchar](100) Null, Cmp_ID [int] NOT NULL " & _
                    ") ON [PRIMARY] "
                GenNonQuerySql(Qry)

                Qry = "CREATE TABLE [dbo].WS_UnAvailableDays(Employee_ID [int] NOT NULL,Cmp_ID [int] NOT NULL,UnAvailableDay [DateTime] Null, " & _
                     "PartialDay [int] NULL Default 0,StartTime [DateTime] NULL,EndTime [DateTime] NULL" & _
                     ") ON [PRIMARY]"
                GenNonQuerySql(Qry)

                Qry = "CREATE TABLE WS_Announcements(Ann_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, EmpAuthor_ID [int] NOT NULL,Ann_Date [DateTime] NULL,Message [nvarchar](max) Null," & _
                            " Ann_Hide [char] Null, Cmp_ID [int] NOT NULL) ON [PRIMARY]"
                GenNonQuerySql(Qry)

                'Check to see if Reports Table for types of reports was created.
                '   If not, create the table.

                If GetTab("SELECT * FROM sys.tables WHERE type = 'U' AND name = 't_GARTEVO_EleTabsHierarchy2'", "Tables").Rows.Count = 0 Then

                    Qry = "CREATE TABLE [dbo].[t_GARTEVO_EleTabsHierarchy2]([Rec_Order] [int] NULL,[Table_Rs] [nvarchar](50) NULL,[Valu] [nvarchar](25) NULL) " & _
                        "ON [PRIMARY]"
                    GenNonQuerySql(Qry)

                End If

            Else
                ' strCnn now names the new file, and Cat.Create uses it to create the file.
                strCnn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DbName

                'Creating an ACCESS database.
                Cat.Create(strCnn)
                'Employees Table
                ADOTbl = New ADOX.Table
                ADOTbl.Name = "WS_Employees"
                ' Setting ParentCatalog before the table is appended lets the provider-specific
                ' column properties, such as AutoIncrement and Nullable, be set below.
                ADOTbl.ParentCatalog = Cat
                ADOTbl.Columns.Append("Employee_ID", ADOX.DataTypeEnum.adInteger)
                ' Makes the key column autonumbered, so inserts leave Employee_ID out and receive
                ' the next value.
                ADOTbl.Columns("Employee_ID").Properties.Item("AutoIncrement").Value = True
                ADOTbl.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Firstname", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("Lastname", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("StreetAddr", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("City", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("State", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("Zip", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("HomePhone", ADOX.DataTypeEnum.adVarWChar, 15)
                ADOTbl.Columns.Append("WorkPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                ADOTbl.Columns.Append("CellPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                ADOTbl.Columns.Append("StartDate", ADOX.DataTypeEnum.adDate)
                ADOTbl.Columns.Append("LastLoginDate", ADOX.DataTypeEnum.adDate)
                ADOTbl.Columns.Append("ActiveFlag", ADOX.DataTypeEnum.adVarWChar, 1)
                ADOTbl.Columns.Append("Class", ADOX.DataTypeEnum.adVarWChar, 25)
                ADOTbl.Columns.Append("DuesPaid", ADOX.DataTypeEnum.adVarWChar, 1)
                ADOTbl.Columns.Append("FeesOwed", ADOX.DataTypeEnum.adDouble)
                ADOTbl.Columns.Append("FeesDue", ADOX.DataTypeEnum.adDouble)
                ADOTbl.Columns.Append("MeetingsAttended", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Email", ADOX.DataTypeEnum.adVarWChar, 100)
                ADOTbl.Columns.Append("InternetDisplayPrivilege", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("InternetPassword", ADOX.DataTypeEnum.adVarWChar, 25)
                ADOTbl.Columns.Append("Image_Content", ADOX.DataTypeEnum.adLongVarBinary)
                ADOTbl.Columns.Append("Image_Size", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("TimeAvailable", ADOX.DataTypeEnum.adVarWChar, 15)
                ADOTbl.Columns.Append("HourlyRate", ADOX.DataTypeEnum.adDouble)
                ADOTbl.Columns.Append("PrimaryTeam_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
                ' Every column except the key becomes nullable, and the text columns accept empty
                ' strings.
                SetNullableZeroLen(ADOTbl, "Employee_ID")

                'Create a primary key
                ADOIdx = New ADOX.Index
                ADOIdx.Name = "Employee_IDX"
                ADOIdx.PrimaryKey = True
                ADOIdx.Unique = True
                ' The index names the key column, and appending it with PrimaryKey and Unique set
                ' makes Employee_ID the table's primary key.
                ADOIdx.Columns.Append("Employee_ID", ADOX.DataTypeEnum.adVarWChar)
                'Add the index to the collection.
                '   The index automatically copies back to its base column.
                ADOTbl.Indexes.Append(ADOIdx)

                'Add the table to the Catalog
                Cat.Tables.Append(ADOTbl)

                ADOTbl = New ADOX.Table
                ADOTbl.Name = "WS_Teams"
                ADOTbl.ParentCatalog = Cat
                ADOTbl.Columns.Append("Team_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                ' The property is looked up by column name, so setting it after DID has been
                ' appended still reaches Team_ID.
                ADOTbl.Columns("Team_ID").Properties.Item("AutoIncrement").Value = True
                ADOTbl.Columns.Append("TeamLead_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("TeamTitle", ADOX.DataTypeEnum.adVarWChar, 100)
                ADOTbl.Columns.Append("TeamType", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
                SetNullableZeroLen(ADOTbl, "Team_ID")

                'Create a primary key
                ADOIdx = New ADOX.Index
                ADOIdx.Name = "Team_IDX"
                ADOIdx.PrimaryKey = True
                ADOIdx.Unique = True
                ADOIdx.Columns.Append("Team_ID", ADOX.DataTypeEnum.adVarWChar)
                'Add the index to the collection.
                '   The index automatically copies back to its base column.
                ADOTbl.Indexes.Append(ADOIdx)

                'Add the table to the Catalog
                Cat.Tables.Append(ADOTbl)

                ADOTbl = New ADOX.Table
                ADOTbl.Name = "WS_Customers"
                ADOTbl.ParentCatalog = Cat
                ADOTbl.Columns.Append("Customer_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns("Customer_ID").Properties.Item("AutoIncrement").Value = True
                ADOTbl.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("CustomerName", ADOX.DataTypeEnum.adVarWChar, 100)
                ADOTbl.Columns.Append("StreetAddr", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("City", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("State", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("Zip", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("Phone", ADOX.DataTypeEnum.adVarWChar, 15)
                ADOTbl.Columns.Append("CustContactFirstName", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("CustContactLastName", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("CustContactPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                ADOTbl.Columns.Append("CustContactCellPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                ADOTbl.Columns.Append("Email", ADOX.DataTypeEnum.adVarWChar, 100)
                ADOTbl.Columns.Append("CustomerType", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
                SetNullableZeroLen(ADOTbl, "Customer_ID")

                'Create a primary key
                ADOIdx = New ADOX.Index
                ADOIdx.Name = "Customer_IDX"
                ADOIdx.PrimaryKey = True
                ADOIdx.Unique = True
                ADOIdx.Columns.Append("Customer_ID", ADOX.DataTypeEnum.adVarWChar)
                'Add the index to the collection.
                '   The index automatically copies back to its base column.
                ADOTbl.Indexes.Append(ADOIdx)

                'Add the table to the Catalog
                Cat.Tables.Append(ADOTbl)

                ADOTbl = New ADOX.Table
                ADOTbl.Name = "WS_Sites"
                ADOTbl.ParentCatalog = Cat
                ADOTbl.Columns.Append("Site_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns("Site_ID").Properties.Item("AutoIncrement").Value = True
                ADOTbl.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Customer_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("SiteName", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("SiteType", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("Class", ADOX.DataTypeEnum.adVarWChar, 25)
                ADOTbl.Columns.Append("SiteContactFirstname", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("SiteContactLastname", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("SiteContactHomePhone", ADOX.DataTypeEnum.adVarWChar, 15)
                ADOTbl.Columns.Append("SiteContactWorkPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                ADOTbl.Columns.Append("SiteContactCellPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                ADOTbl.Columns.Append("SiteContactEmail", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("StreetAddr", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("City", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("State", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("Zip", ADOX.DataTypeEnum.adVarWChar, 25)
                ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
                SetNullableZeroLen(ADOTbl, "Site_ID")

                'Create a primary key
                ADOIdx = New ADOX.Index
                ADOIdx.Name = "Site_IDX"
                ADOIdx.PrimaryKey = True
                ADOIdx.Unique = True
                ADOIdx.Columns.Append("Site_ID", ADOX.DataTypeEnum.adVarWChar)
                'Add the index to the collection.
                '   The index automatically copies back to its base column.
                ADOTbl.Indexes.Append(ADOIdx)

                'Add the table to the Catalog
                Cat.Tables.Append(ADOTbl)

                ADOTbl = New ADOX.Table
                ADOTbl.Name = "WS_Jobs"
                ADOTbl.ParentCatalog = Cat
                ADOTbl.Columns.Append("Job_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns("Job_ID").Properties.Item("AutoIncrement").Value = True
                ADOTbl.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("JobTitle", ADOX.DataTypeEnum.adVarWChar, 100)
                ADOTbl.Columns.Append("Site_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Team_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("JobStartDate", ADOX.DataTypeEnum.adDate)
                ADOTbl.Columns.Append("JobEndDate", ADOX.DataTypeEnum.adDate)
                ADOTbl.Columns.Append("Status", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("Comments", ADOX.DataTypeEnum.adVarWChar, 255)
                ADOTbl.Columns.Append("FlatRateFee", ADOX.DataTypeEnum.adDouble)
                ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
                SetNullableZeroLen(ADOTbl, "Job_ID")

                'Create a primary key
                ADOIdx = New ADOX.Index
                ADOIdx.Name = "Job_IDX"
                ADOIdx.PrimaryKey = True
                ADOIdx.Unique = True
                ADOIdx.Columns.Append("Job_ID", ADOX.DataTypeEnum.adVarWChar)
                'Add the index to the collection.
                '   The index automatically copies back to its base column.
                ADOTbl.Indexes.Append(ADOIdx)

                'Add the table to the Catalog
                Cat.Tables.Append(ADOTbl)

                ADOTbl = New ADOX.Table
                ADOTbl.Name = "WS_Assignments"
                ADOTbl.ParentCatalog = Cat
                ADOTbl.Columns.Append("Assign_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns("Assign_ID").Properties.Item("AutoIncrement").Value = True
                ADOTbl.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Job_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Employee_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Pos", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Notified", ADOX.DataTypeEnum.adVarWChar, 1)
                ADOTbl.Columns.Append("Confirmed", ADOX.DataTypeEnum.adVarWChar, 1)
                ADOTbl.Columns.Append("ReminderSent", ADOX.DataTypeEnum.adVarWChar, 1)
                ADOTbl.Columns.Append("Paid", ADOX.DataTypeEnum.adVarWChar, 1)
                ADOTbl.Columns.Append("HoursWorked", ADOX.DataTypeEnum.adDouble)
                ADOTbl.Columns.Append("EmpHrlyRate", ADOX.DataTypeEnum.adDouble)
                ADOTbl.Columns.Append("FlatRateFee", ADOX.DataTypeEnum.adDouble)
                ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
                SetNullableZeroLen(ADOTbl, "Assign_ID")

                'Create a primary key
                ADOIdx = New ADOX.Index
                ADOIdx.Name = "Assign_IDX"
                ADOIdx.PrimaryKey = True
                ADOIdx.Unique = True
                ADOIdx.Columns.Append("Assign_ID", ADOX.DataTypeEnum.adVarWChar)
                'Add the index to the collection.
                '   The index automatically copies back to its base column.
                ADOTbl.Indexes.Append(ADOIdx)

                'Add the table to the Catalog
                Cat.Tables.Append(ADOTbl)


                ADOTbl = New ADOX.Table
                ADOTbl.Name = "WS_TeamMems"
                ADOTbl.ParentCatalog = Cat
                ADOTbl.Columns.Append("TeamMem_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns("TeamMem_ID").Properties.Item("AutoIncrement").Value = True
                ADOTbl.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Team_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Employee_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
                SetNullableZeroLen(ADOTbl, "TeamMem_ID")

                'Create a primary key
                ADOIdx = New ADOX.Index
                ADOIdx.Name = "TeamMem_IDX"
                ADOIdx.PrimaryKey = True
                ADOIdx.Unique = True
                ADOIdx.Columns.Append("TeamMem_ID", ADOX.DataTypeEnum.adVarWChar)
                'Add the index to the collection.
                '   The index automatically copies back to its base column.
                ADOTbl.Indexes.Append(ADOIdx)

                'Add the table to the Catalog
                Cat.Tables.Append(ADOTbl)

                ADOTbl = New ADOX.Table
                ADOTbl.Name = "WS_Preferences"
                ADOTbl.ParentCatalog = Cat
                ADOTbl.Columns.Append("Pre_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns("Pre_ID").Properties.Item("AutoIncrement").Value = True
                ADOTbl.Columns.Append("KeyName", ADOX.DataTypeEnum.adVarWChar, 50)
                ADOTbl.Columns.Append("Valu", ADOX.DataTypeEnum.adVarWChar, 100)
                ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
                SetNullableZeroLen(ADOTbl, "Pre_ID")

                'Create a primary key
                ADOIdx = New ADOX.Index
                ADOIdx.Name = "Pre_IDX"
                ADOIdx.PrimaryKey = True
                ADOIdx.Unique = True
                ADOIdx.Columns.Append("Pre_ID", ADOX.DataTypeEnum.adVarWChar)
                'Add the index to the collection.
                '   The index automatically copies back to its base column.
                ADOTbl.Indexes.Append(ADOIdx)

                'Add the table to the Catalog
                Cat.Tables.Append(ADOTbl)

                ' This table has no key, no autonumber and no property changes, so it needs no
                ' ParentCatalog and no SetNullableZeroLen call.
                ADOTbl = New ADOX.Table
                ADOTbl.Name = "WS_UnAvailableDays"
                ADOTbl.Columns.Append("Employee_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("UnAvailableDay", ADOX.DataTypeEnum.adDate)
                ADOTbl.Columns.Append("PartialDay", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("StartTime", ADOX.DataTypeEnum.adDate)
                ADOTbl.Columns.Append("EndTime", ADOX.DataTypeEnum.adDate)

                Cat.Tables.Append(ADOTbl)

                ADOTbl = New ADOX.Table
                ADOTbl.Name = "WS_Announcements"
                ADOTbl.ParentCatalog = Cat
                ADOTbl.Columns.Append("Ann_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns("Ann_ID").Properties.Item("AutoIncrement").Value = True
                ADOTbl.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Cmp_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("EmpAuthor_ID", ADOX.DataTypeEnum.adInteger)
                ADOTbl.Columns.Append("Ann_Date", ADOX.DataTypeEnum.adDate)
                ADOTbl.Columns.Append("Ann_Hide", ADOX.DataTypeEnum.adVarWChar, 1)
                ' adLongVarWChar gives a long text column for announcement bodies, which
                ' SetNullableZeroLen also marks as allowing empty strings.
                ADOTbl.Columns.Append("Message", ADOX.DataTypeEnum.adLongVarWChar)
                SetNullableZeroLen(ADOTbl, "Ann_ID")

                'Create a primary key
                ADOIdx = New ADOX.Index
                ADOIdx.Name = "Ann_IDX"
                ADOIdx.PrimaryKey = True
                ADOIdx.Unique = True
                ADOIdx.Columns.Append("Ann_ID", ADOX.DataTypeEnum.adVarWChar)
                'Add the index to the collection.
                '   The index automatically copies back to its base column.
                ADOTbl.Indexes.Append(ADOIdx)

                'Add the table to the Catalog
                Cat.Tables.Append(ADOTbl)

                ' OpenDB rebuilds the Jet string from DbName, so the file just created must be the
                ' one DbName names.
                AddVersionCompanysTables()
            End If

        Catch ex As Exception
            MessageBox.Show("CreateDatabase Problem: " & ex.Message)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Adds WS_Version with the current version and WS_Companys with one company row to the new Jet
    ''' file, using Jet SQL through OleDb. It closes the connection at the end, so a Jet
    ''' CreateDatabase returns with the connection closed, while the SQL Server branch leaves it
    ''' open.
    ''' </summary>
    Public Sub AddVersionCompanysTables()
        'Add the Table and Value.
        OpenDB()
        Dim Qry As String = "CREATE TABLE WS_Version( VersionNumber int)"
        GenNonQuerySql(Qry)

        Qry = "Insert into WS_Version (VersionNumber) values (" + ExpectedDBVersion.ToString + ")"
        GenNonQuerySql(Qry)
        ' Same columns as the SQL Server WS_Companys script, in Jet syntax. The single insert on
        ' the new table gets Cmp_ID 1.
        Qry = "CREATE TABLE WS_Companys( Cmp_ID AUTOINCREMENT PRIMARY KEY,Company_Code varchar(12) Null," & _
                    "EmpDID int Null Default 0, TeamDID int Null Default 0, TmemDID int Null Default 0, " & _
                    "CustDID int Null Default 0, SiteDID int Null Default 0, JobDID int Null Default 0, " & _
                    "AssDID int Null Default 0, AnnDID int Null Default 0 )"
        GenNonQuerySql(Qry)
        Qry = "Insert into WS_Companys (Company_Code) values ('1')"
        GenNonQuerySql(Qry)

        CloseDB()
    End Sub
    ''' <summary>
    ''' Marks every column except ExceptFld as nullable and lets text columns hold empty strings. It
    ''' must run after the columns are appended and after ParentCatalog is set, because these are
    ''' provider properties. A failure on one column is shown, and the loop moves on to the next
    ''' column.
    ''' </summary>
    Public Sub SetNullableZeroLen(ByRef ADOTbl As ADOX.Table, ByVal ExceptFld As String)
        Dim Col As ADOX.Column

        For Each Col In ADOTbl.Columns
            If Col.Name <> ExceptFld Then
                Try
                    ' "Allow Zero Length" applies only to text column types, so other columns skip
                    ' it.
                    If Col.Type = ADOX.DataTypeEnum.adVarWChar Or Col.Type = ADOX.DataTypeEnum.adLongVarWChar Then
                        Col.Properties.Item("Jet OleDb:Allow Zero Length").Value = True
                    End If
                    Col.Properties.Item("Nullable").Value = True
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stores picture bytes and their length for one employee. SQL Server goes through
    ''' SaveImageToSSDatabase and its own SqlClient connection. Jet uses the shared OleDb
    ''' connection. On Jet, an array of 0 or 1 bytes is stored as Null with Image_Size equal to its
    ''' length, so the one-byte array that SaveImageFileToDatabase passes for an empty file name
    ''' clears the picture. The SQL Server path writes whatever array it is given.
    ''' </summary>
    Public Sub SaveImageToDatabase(ByRef Image_Bytes() As Byte, ByVal Emp_ID As Integer)
        Dim Qry As String
        Dim param As OleDbParameter
        Dim Img_Size As Integer = 0
        Img_Size = Image_Bytes.Length
        If bIsDbSqlServer Then
            SaveImageToSSDatabase(Image_Bytes, Emp_ID)
        Else
            Qry = "Update WS_Employees Set Image_Content=@Image_Content, Image_Size=@Image_Size Where Employee_ID=" & Emp_ID.ToString
            cmd = New OleDbCommand(Qry, cnn)
            cmd.CommandType = CommandType.Text
            ' OleDb binds parameters by position, not by name, so Image_Content must be added
            ' before Image_Size to match their order in the SQL text.
            param = New OleDbParameter("@Image_Content", OleDbType.Binary, Image_Bytes.Length)
            If Img_Size <= 1 Then
                param.Value = DBNull.Value
            Else
                param.Value = Image_Bytes
            End If
            cmd.Parameters.Add(param)

            param = New OleDbParameter("@Image_Size", OleDbType.Integer, 99999)
            param.Value = Img_Size
            cmd.Parameters.Add(param)

            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Reads a picture file and stores it. An empty file name passes a one-element array, which the
    ''' Jet path stores as a cleared picture. ReadAllBytes returns its own array sized to the file,
    ''' and that array is the one stored.
    ''' </summary>
    Public Sub SaveImageFileToDatabase(ByVal ImageFileName As String, ByVal Employee_ID As Integer)
        Dim Image_Bytes() As Byte = New Byte(0) {}
        If ImageFileName.Length > 0 Then
            Image_Bytes = New Byte(My.Computer.FileSystem.GetFileInfo(ImageFileName).Length) {}
            Image_Bytes = File.ReadAllBytes(ImageFileName)
        End If
        SaveImageToDatabase(Image_Bytes, Employee_ID)
    End Sub

    ''' <summary>
    ''' Updates the picture through SqlClient on a new connection built from strSSCnn, opened and
    ''' closed within the call, so it does not touch cnn. Errors are not caught and reach the
    ''' caller.
    ''' </summary>
    Public Sub SaveImageToSSDatabase(ByRef Image_Bytes() As Byte, ByVal Emp_ID As Integer)
        Dim cnSS As New SqlClient.SqlConnection(strSSCnn)
        Dim cmdSS As New SqlClient.SqlCommand("Update WS_Employees Set Image_Content=@Image_Content, Image_Size=@Image_Size Where Employee_ID=" & Emp_ID.ToString, cnSS)
        cmdSS.Parameters.Add("@Image_Content", SqlDbType.Image, Image_Bytes.Length).Value = Image_Bytes
        cmdSS.Parameters.Add("@Image_Size", SqlDbType.BigInt, 99999).Value = Image_Bytes.Length
        cnSS.Open()
        cmdSS.ExecuteNonQuery()
        cnSS.Close()
    End Sub
    ''' <summary>
    ''' Converts an in-memory image to bytes and stores them through the byte-array overload. The
    ''' image is always encoded as PNG, so the stored bytes are PNG whatever the source format was.
    ''' </summary>
    Public Sub SaveImageToDatabase(ByRef Img As Image, ByVal Employee_ID As Integer)
        Dim Img_Size As Integer = 0
        Dim Image_Bytes() As Byte = New Byte(0) {}
        Dim imgstream As New MemoryStream

        'In VB.Net getting byte() from Image.
        Img.Save(imgstream, Drawing.Imaging.ImageFormat.Png)
        ' Save leaves the position at the end of the stream, so without moving back to the start,
        ' Read would copy nothing.
        imgstream.Seek(0, SeekOrigin.Begin)
        ' Length is a Long and is converted to Integer implicitly under Option Strict Off.
        Img_Size = imgstream.Length
        ' VB array bounds are inclusive, so an upper bound of Img_Size - 1 allocates exactly
        ' Img_Size bytes, and the whole array is passed on to be stored.
        Image_Bytes = New Byte(Img_Size - 1) {}
        imgstream.Read(Image_Bytes, 0, Img_Size)

        SaveImageToDatabase(Image_Bytes, Employee_ID)

    End Sub

End Class
