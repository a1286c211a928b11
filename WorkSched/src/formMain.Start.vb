' Starts the Work Scheduler and handles the main MDI window's menu and toolbar commands. Shared
' Main sets landscape printing and loads the preferences, asking the user to edit them first if
' none exist. It then opens the default database, either an Access file or SQL Server. If that
' fails it asks the user to pick or create one, and it ends the process if no database is open
' after that. Load starts a timer whose first tick removes the splash and shows the shared list
' form frmAll2, which most commands here work through. Opening and creating databases follow one
' sequence: HoldPreviousDB, Dbo.CloseDB, then OpenDatabase, with ReOpenPreviousDB on failure.
Imports System.IO
Imports WSCode

Partial Public Class formMain

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Has no Handles clause, so it runs only if wired up elsewhere; it arranges the MDI children
    ''' side by side.
    ''' </summary>
    Private Sub MenuTile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub MenuCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    ''' <summary>
    ''' Shows the About box modally; the call returns only after the box is closed.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim fAbout As New formAbout

        fAbout.ShowDialog()

    End Sub
    Private Sub formMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    ''' <summary>
    ''' Starting Timer1 here is what later closes the splash: its Tick handler does the rest of the
    ''' startup display once the message loop runs.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Timer1.Enabled = True
        frmAll2.MdiParent = Me
        stbMain.Panels(1).Text = Today.ToShortDateString()


    End Sub
    ''' <summary>
    ''' Entry point: everything before Application.Run happens with no message loop, so every dialog
    ''' shown here is modal. The early End statements stop the process without ever showing the main
    ''' form.
    ''' </summary>
    Public Shared Sub Main()

        Try
            PSDPrinterSettings.DefaultPageSettings.Landscape = True
            PSDPageSettings.Landscape = True

            ' The form is built before the preferences are read, so the code below can set its
            ' menu items and read the layout of frmAll2.
            frmMain = New formMain()
            Pref.InitKeyWords()
            Pref.bPreferencesFileExists = File.Exists(Pref.PreferencesFile)

            ' On a first run there is no preferences file, so the user edits the preferences
            ' before they are read.
            If Not Pref.bPreferencesFileExists Then
                Pref.Edit()

            End If
            Pref.DefDB = Pref.DBDir & Pref.DefDBFileName

            Pref.Read()
            bAlwaysWriteSchedules = Pref.bAlwaysWriteSchedules
            bTextFilesAsHtml = Pref.bTextFilesAsHtml

            Dbo.Display_mmddyy = Pref.Display_mmddyy


            ' Both SQL Server menu items follow the single bSSEnable preference.
            frmMain.tsmiCreateNewSSDatabase.Enabled = Pref.bSSEnable
            frmMain.tsmiOpenExistingSSDatabase.Enabled = Pref.bSSEnable


            frmMain.IJobSelectorShift = frmAll2.cmbCustomerJobs.Left - frmAll2.cmbJob_IDJobs.Left
            frmMain.IAssSelectorShift = frmAll2.cmbJobTitleAsss.Left - frmAll2.cmbJob_IDAsss.Left

            ' Len returns 0 for both Nothing and "", so an unset default becomes an empty database
            ' name.
            If Len(Pref.DefDB) = 0 Then
                Dbo.DbName = ""
            Else
                Dbo.DbName = Pref.DefDB
            End If

            ' A SQL Server default goes through the login dialog. An Access default is tried only
            ' if its file exists, and a failed open is closed again, so Dbo.bDBOpen is the one
            ' signal checked below.
            If Pref.DefDBType = "SS" Then
                frmMain.SSLogin(False)
            Else
                If File.Exists(Dbo.DbName) Then
                    Dbo.bIsDbSqlServer = False
                    If Not (OpenDatabase(False)) Then
                        Dbo.CloseDB()
                    End If
                End If
            End If
            ' Yes lets the user pick a file and No offers to create a new database. Cancel,
            ' closing the box, or declining the creation all end the program.
            If Not Dbo.bDBOpen Then

                Dim dlgResult As System.Windows.Forms.DialogResult = MessageBox.Show("Default database: " & Pref.DefDB & " not found." & ControlChars.NewLine & "Open a different database?", "Default Database not found.", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                If dlgResult = System.Windows.Forms.DialogResult.Yes Then
                    SelectDatabase(False)
                ElseIf dlgResult = System.Windows.Forms.DialogResult.Cancel Then
                    End
                ElseIf dlgResult = System.Windows.Forms.DialogResult.No Then
                    If MessageBox.Show("Create a new Work Scheduler Database?", "Default Database not found.", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                        ' Clicking the menu item runs CreateNewDatabaseMain(False) at once, even
                        ' though the main form has not been shown yet.
                        frmMain.tsmiCreateNewDB.PerformClick()
                    Else
                        End
                    End If

                Else
                    End
                End If

            End If
            ' Checked again because the user may cancel the file dialog or the creation, or the
            ' chosen database may fail to open.
            If Not Dbo.bDBOpen Then
                End
            End If

            ' The form is shown before the splash so that the splash appears on top.
            ' Application.Run then blocks until the main form closes.
            frmMain.Show()
            frmMain.Visible = True

            Splash.Show()
            Splash.BringToFront()

            Application.Run(frmMain)

        Catch e As Exception
            ' Any exception during startup is reported and Main returns, so the program ends.
            MessageBox.Show("Unexpected Exception: " & e.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try


    End Sub

    ''' <summary>
    ''' Runs its startup work once: the timer is switched off in the same tick, after the splash has
    ''' been closed and disposed.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Splash.Close()
        Splash.Dispose()
        Timer1.Enabled = False


        frmAll2.MdiParent = Me
        ' And, not AndAlso, so both conditions are evaluated. Tab 6 is chosen only when assignment
        ' items exist and teams are enabled in the database preferences; otherwise the first tab
        ' is shown.
        If XAsss.oItems.Count > 0 And DBPrefs.bEnableTeams Then
            frmAll2.TC.SelectTab(6)
        Else
            frmAll2.TC.SelectTab(0)
        End If
        frmAll2.Show()
        frmAll2.Visible = True
        frmAll2.BringToFront()
        CheckTrialVersion()

        ShowDBCompanyStats()

    End Sub
    Private Sub mnuCreateDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCreateNewDB.Click
        CreateNewDatabaseMain(False)
    End Sub
    ''' <summary>
    ''' Creates a blank database and opens it. The current database is kept by HoldPreviousDB and
    ''' restored if creation fails. Cancelling either dialog returns before anything is closed. The
    ''' Quick Add dialog is shown on every path that reaches the end, including after the previous
    ''' database has been restored.
    ''' </summary>
    Public Sub CreateNewDatabaseMain(ByVal bIsSqlServer As Boolean)
        ' Stays False on the Access path; only the SQL Server dialog's checkbox can set it.
        Dim bAlwaysCreateSchedules As Boolean

        Dim strNewDBName As String
        HoldPreviousDB()
        If bIsSqlServer Then
            Dim fSSL As New formSSLogin
            ' The login dialog works on the shared Dbo, which is why the new name is read back
            ' from Dbo.DbName after OK.
            fSSL.Db = Dbo
            fSSL.chkCreateNewSSDB.Visible = True
            If fSSL.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                bAlwaysCreateSchedules = fSSL.chkCreateNewSSDB.Checked
                strNewDBName = Dbo.DbName
            Else
                Exit Sub
            End If
        Else 'Create a new Access Database
            OF1.FileName = ""
            OF1.Title = "Enter the WorkSched Database Filename to Create."
            OF1.CheckFileExists = False
            OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
            OF1.InitialDirectory = Pref.DBDir
            If OF1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            strNewDBName = OF1.FileName
            ' The comparison is case-insensitive, so "C:\Data\WS.mdb" and "c:\data\ws.mdb" both
            ' count as the open database; the open file must not be overwritten.
            If (strNewDBName.ToLower = Dbo.DbName.ToLower) Then
                MessageBox.Show("That is the database that is currently open." & ControlChars.NewLine & ControlChars.NewLine & "A different Filename is needed.", "Database is Currently Open", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If File.Exists(strNewDBName) Then
                If MessageBox.Show("Database already Exists." & ControlChars.NewLine & ControlChars.NewLine & "(" & strNewDBName & ")" & ControlChars.NewLine & ControlChars.NewLine & "Do you want to overwrite it with a new blank database?", "Database already Exists.", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    ' The existing file is deleted before the current database is closed. If the
                    ' delete fails, the method returns and the current database stays open.
                    Try
                        File.Delete(strNewDBName)
                    Catch ex As Exception
                        MessageBox.Show("There was a problem deleting the database:" & ControlChars.NewLine & ControlChars.NewLine & "(" & strNewDBName & ")" & ControlChars.NewLine & ControlChars.NewLine & "The database may be in use." & ControlChars.NewLine & "The database was not deleted, and the new one was not created.", "Database Delete Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End If
            End If
        End If
        ' The current database is closed only after every choice has been confirmed.
        ' bIsDbSqlServer and DbName must be set before CreateDatabase, which works on Dbo's
        ' current settings.
        Dbo.CloseDB()

        LabelDatabase()

        Dbo.bIsDbSqlServer = bIsSqlServer
        Dbo.DbName = strNewDBName
        If Dbo.CreateDatabase(bAlwaysCreateSchedules) Then


            ' After a successful open, the tables are loaded and the list form is shown, then the
            ' database preferences dialog opens for the new database. A failed open ends the
            ' program, because the previous database has already been closed.
            If OpenDatabase(False) Then

                frmAll2.InitAllTables()
                frmAll2.Show()
                Dim fPrefDB As New formPreferencesDB(Me)
                fPrefDB.ShowDialog()


            Else
                MessageBox.Show("Problem opening newly created database.", "Database open problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            End If

        Else ' File creation must have been unsuccessful
            ReOpenPreviousDB()
        End If

        Dim fQA As New formQuickAdd
        fQA.ShowDialog()


    End Sub


    Private Sub mnuRefsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRefsExcel.Click
        frmAll2.OutputExcel(Subject.Employees)

    End Sub
    Private Sub mnuCustomersExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCustomersExcel.Click
        frmAll2.OutputExcel(Subject.Customers)
    End Sub
    Private Sub mnuJobsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiJobsExcel.Click
        frmAll2.OutputExcel(Subject.Jobs)
    End Sub
    Private Sub mnuSiteExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSitesExcel.Click
        frmAll2.OutputExcel(Subject.Sites)
    End Sub
    Private Sub tsmiAssignmentsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAssignmentsExcel.Click
        ' The blnEEAsk flag is set only for the assignment exports, here and in the text export
        ' below.
        blnEEAsk = True
        frmAll2.OutputExcel(Subject.Assignments)

    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExit.Click
        Me.Close()


    End Sub

    Private Sub mnuOpenDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOpenExistingDB.Click
        SelectDatabase(True)

    End Sub
    ''' <summary>
    ''' Shared so that Main can call it before the message loop runs. Cancelling the file dialog
    ''' leaves the current database untouched, because closing only happens after OK.
    ''' </summary>
    Public Shared Sub SelectDatabase(ByVal bShowStats As Boolean)
        Dim strNewDBName As String
        HoldPreviousDB()

        Dim OpenFileDlg As New OpenFileDialog

        OpenFileDlg.FileName = ""
        OpenFileDlg.Title = "Select the WorkSched Database to Open."
        OpenFileDlg.CheckFileExists = True
        OpenFileDlg.Filter = "*.mdb|*.mdb|*.*|*.*"
        OpenFileDlg.InitialDirectory = Pref.DBDir
        If OpenFileDlg.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        strNewDBName = OpenFileDlg.FileName

        Dbo.CloseDB()

        LabelDatabase()

        Dbo.DbName = strNewDBName
        ' Only Access files can be picked here, so the SQL Server flag is cleared.
        Dbo.bIsDbSqlServer = False

        If OpenDatabase(bShowStats) Then
            frmAll2.InitAllTables()

            frmAll2.Show()


        Else
            ' On a failed open, the half-opened database is closed and the one saved by
            ' HoldPreviousDB is reopened.
            Dbo.CloseDB()
            ReOpenPreviousDB()
        End If
    End Sub
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabasePreferencesToolStripMenuItem.Click
        Dim fPrefDB As New formPreferencesDB(Me)
        fPrefDB.ShowDialog()

    End Sub

    Private Sub mnuListAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewAllList.Click

        'Open a new instance of the window.
        If frmAll2 Is Nothing Then
            frmAll2 = New formAllList
        End If

        frmAll2.MdiParent = Me
        frmAll2.Show()
        frmAll2.Visible = True
        frmAll2.BringToFront()

    End Sub
    Sub mnuShowHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHelpContents.Click
        ' The help file's path is stored on the HelpProvider, then its table of contents is
        ' opened.
        Me.HP.HelpNamespace = HelpFile

        System.Windows.Forms.Help.ShowHelp(Me, Me.HP.HelpNamespace, HelpNavigator.TableOfContents)

    End Sub
    Private Sub mnuFromAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportRefsAccess.Click
        Try

            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Access Database to Import the Employees from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.mdb|*.mdb|*.*|*.*"

            If OF1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            ' The chosen file is stored in ImportFileName here, while the text and Excel imports
            ' set XEmployees.ImportFileName.
            ImportFileName = OF1.FileName
            XEmployees.Import(True, DSrc.AccessSS)
            ' After each import, InitTables reloads the list form so the new employees appear.
            frmAll2.InitTables()



        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub
    Private Sub mnuFromText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportRefsText.Click
        Try

            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Text File to Import the Employee names from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.txt|*.txt|*.*|*.*"
            OF1.FilterIndex = 1


            If OF1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            XEmployees.ImportFileName = OF1.FileName
            XEmployees.Import(False, DSrc.Text)
            frmAll2.InitTables()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try


    End Sub
    Private Sub mnuFromExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportRefsExcel.Click
        Try

            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Excel file to Import the Employee names from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
            ' IIf returns 2 when the preferred extension is xlsx in any letter case, which selects
            ' the second pattern pair, *.xlsx.
            OF1.FilterIndex = IIf(Pref.ExcelExt.ToLower = "xlsx", 2, 0)

            If OF1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            XEmployees.ImportFileName = OF1.FileName

            XEmployees.Import(False, DSrc.Excel)
            frmAll2.InitTables()


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try


    End Sub
    Private Sub mnuRefsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRefsText.Click
        frmAll2.PutOutTextList(Subject.Employees)
    End Sub
    Private Sub mnuCustomersText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCustomersText.Click
        frmAll2.PutOutTextList(Subject.Customers)
    End Sub
    Private Sub mnuSiteText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSitesText.Click
        frmAll2.PutOutTextList(Subject.Sites)
    End Sub
    Private Sub mnuJobsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiJobsText.Click
        frmAll2.PutOutTextList(Subject.Jobs)

    End Sub
    Private Sub tsmiAssignmentsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAssignmentsText.Click
        blnEEAsk = True
        frmAll2.PutOutTextList(Subject.Assignments)
    End Sub

    Private Sub mnuRefSchedExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRefSchedulesExcel.Click

        Try
            ' The export routine receives its format as the string "Excel" or "Text". Any
            ' exception it throws is shown with its message instead of ending the program.
            frmAll2.ExportRefScheds("Excel")
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Employee Schedules to Excel." & ControlChars.NewLine & ControlChars.NewLine & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub mnuRefSchedText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRefSchedulesText.Click
        Try
            frmAll2.ExportRefScheds("Text")
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Employee Schedules to Text." & ControlChars.NewLine & ControlChars.NewLine & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' gClosing lets a close that has already been confirmed go through without asking again.
    ''' Without it, the Me.Close() below would raise Closing again and ask a second time.
    ''' </summary>
    Private Sub Main_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If gClosing Then
            Exit Sub
        End If

        If MessageBox.Show("Close Work Scheduler?", "Close Program", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            gClosing = True

            ' The connection is closed and released before the dialogs are disposed.
            Dbo.CloseDB()
            Dbo.cnn = Nothing
            ' The kept dialogs are disposed while the program still stands: left to Mono's finalizer,
            ' they and the message boxes they own are laid out after their fonts are gone, and Exit
            ' ends in a crash trace.
            For Each Dlg As Form In New Form() {frmRef, frmTeam, frmTmem, frmSch, frmSite, frmJob, frmAss}
                If Dlg IsNot Nothing Then Dlg.Dispose()
            Next
            Me.Close()

        Else
            ' Cancelling keeps the program and the open database running.
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Repositions the job and assignment selectors, reloads every item table, and brings the list
    ''' form to the front; bNotify adds a confirmation message.
    ''' </summary>
    Public Sub RefreshFrmAll2(ByVal bNotify As Boolean)
        frmAll2.ShiftGameSelectors()
        frmAll2.ShiftAssignmentSelectors()
        frmAll2.InitAllItemsTables()
        frmAll2.Show()
        frmAll2.BringToFront()
        If bNotify Then MessageBox.Show("Tables and Item Lists Refreshed.", "Tables and Item Lists Refreshed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub Main_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub
    Private Sub Main_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Escape only sets blnEECancel; the code that polls this flag does the actual stopping.
        If e.KeyCode = Keys.Escape Then
            blnEECancel = True
        End If
    End Sub

    Private Sub mnuStatusbar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiStatusBar.Click
        ' The check mark is kept equal to the status bar's visibility, and the toolbar item below
        ' works the same way.
        If tsmiStatusBar.Checked Then
            tsmiStatusBar.Checked = False
            stbMain.Visible = False
        Else
            tsmiStatusBar.Checked = True
            stbMain.Visible = True
        End If
    End Sub

    Private Sub mnuToolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiToolBar.Click
        If tsmiToolBar.Checked Then
            tsmiToolBar.Checked = False
            ToolStrip1.Visible = False

        Else
            tsmiToolBar.Checked = True
            ToolStrip1.Visible = True
        End If

    End Sub
    Private Sub mnuRefsForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewRefForm.Click
        ' The kept dialogs are set up again before each showing. InitTables then reloads the list
        ' form so any edits appear.
        frmRef.Setup()
        frmRef.ShowDialog()
        frmAll2.InitTables()
    End Sub

    Private Sub mnuCustomersForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewCustomers.Click
        frmSch.Setup()
        frmSch.ShowDialog()
        frmAll2.InitTables()
    End Sub

    Private Sub mnuSitesForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewSites.Click
        frmSite.Setup()
        frmSite.ShowDialog()
        frmAll2.InitTables()
    End Sub

    Private Sub mnuJobsForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewJobs.Click

        Dim oJob As New clsJob()
        oJob.ItemID = 0 'indicates to create a new record
        ' Opens the job editor for a new record, then reloads the list form.
        oJob.Show(oJob.ItemID)

        frmAll2.InitTables()
    End Sub

    Private Sub mnuSiteSchedules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSiteSchedulesExcel.Click
        Try
            frmAll2.ExportSiteScheds("Excel")
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Site Schedules to Excel." & ControlChars.NewLine & ControlChars.NewLine & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub mnuSiteScheduleText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSiteSchedulesText.Click
        Try
            frmAll2.ExportSiteScheds("Text")
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Exporting Site Schedules to Text." & ControlChars.NewLine & ControlChars.NewLine & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub mnuCreateJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCreateJobs.Click


        Dim fCJ As New formCreateJobs
        ' Shows the Create Jobs dialog modally.
        fCJ.ShowDialog()
        ' Disposed here: left to the finalizer, Mono's date picker Dispose can fail at Exit.
        fCJ.Dispose()

    End Sub

    Private Sub mnuCreateSites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCreateSites.Click
        ' Needs more than one entry in XCustomers.oItems; a count of exactly one gets the "no
        ' Customers" message.
        If XCustomers.oItems.Count > 1 Then
            Dim fCS As New formCreateSites

            fCS.ShowDialog()

        Else
            MessageBox.Show("No Customers have been defined yet." & ControlChars.NewLine & "This menu item creates Sites for the currently defined Customers.  First define the Customers to contain the Sites.", "No Customers defined to contain the Sites.", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub mnuEmailRefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailRefsExcel.Click
        Try
            ' Or evaluates both lengths. If either preference is empty, the preferences editor
            ' opens, and the email is attempted afterwards whether or not the values were filled
            ' in.
            If Pref.AssignersGmailAddr.Length = 0 Or Pref.GmailPassword.Length = 0 Then
                MessageBox.Show("Assigners Gmail Address or Gmail Password is not currently set in 'Program Preferences'.", "Email not Entered in Program Preferences.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmMain.tsmiProgramPreferences.PerformClick()
            End If
            frmAll2.EmailRefScheds("Excel")
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Employee Schedules." & ControlChars.NewLine & ControlChars.NewLine & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailSitesExcel.Click
        Try
            If Pref.AssignersGmailAddr.Length = 0 Or Pref.GmailPassword.Length = 0 Then
                MessageBox.Show("Assigners Gmail Address or Gmail Password is not currently set in 'Program Preferences'.", "Email not Entered in Program Preferences.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmMain.tsmiProgramPreferences.PerformClick()
            End If
            frmAll2.EmailSiteScheds("Excel")
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Site Schedules." & ControlChars.NewLine & ControlChars.NewLine & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiProgramPreferences.Click
        Pref.Edit()
    End Sub

    Private Sub mnuContactUs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Has no Handles clause; it opens the contact page in the default browser through
        ' Process.Start.
        System.Diagnostics.Process.Start("http://www.SelroRex.example/Contact.aspx")
    End Sub

    Private Sub mnuWorkSchedulerWebPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Has no Handles clause; it opens the program's web page in the default browser.
        System.Diagnostics.Process.Start("http://www.SelroRex.example/Work_Scheduler.aspx")
    End Sub

    Private Sub tsbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNew.Click
        ' The toolbar buttons call the menu handlers, so both behave the same way.
        Call mnuCreateDB_Click(sender, e)

    End Sub

    Private Sub tsbOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOpen.Click
        Call mnuOpenDB_Click(sender, e)

    End Sub

    Private Sub tsbShowListAllForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbShowListAllForm.Click
        'Refresh all data and show the form.
        RefreshFrmAll2(True)


    End Sub
    ''' <summary>
    ''' The export is chosen by the caption of the selected tab, without its count. A caption not listed here
    ''' exports nothing and shows no message.
    ''' </summary>
    Private Sub tsbExcelCurrentTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExcelCurrentTab.Click
        Dim strTab As String

        ' The caption's count suffix is removed. For example, "Jobs (12)" is split at " (" to give
        ' "Jobs", and a caption with no count is kept whole.
        strTab = Split(frmAll2.TC.SelectedTab.Text, " (")(0).Trim

        Select Case strTab
            Case "Employees"
                frmAll2.OutputExcel(Subject.Employees)
            Case "Employee Teams"
                frmAll2.OutputExcel(Subject.Teams)
            Case "Employee Team Memberships"
                frmAll2.OutputExcel(Subject.TeamMemberships)
            Case "Customers"
                frmAll2.OutputExcel(Subject.Customers)
            Case "Customer Sites"
                frmAll2.OutputExcel(Subject.Sites)
            Case "Jobs"
                frmAll2.OutputExcel(Subject.Jobs)
            Case "Job Assignments"
                frmAll2.OutputExcel(Subject.Assignments)
        End Select

    End Sub

End Class
