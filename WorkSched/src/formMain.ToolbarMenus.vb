' Routes the main window's toolbar buttons and menu commands to the routines that list, print,
' email, export and import schedule data, most of which live on frmAll2 or on the import objects
' such as XCustomers, XTeams, XTmems, XSites, XJobs and XAsss. Each import command follows one
' path: it configures the shared OF1 open dialog, stops if the user cancels, hands the chosen path
' to the importer, and then calls frmAll2.InitTables so the displayed tables reload. The emailing
' commands first require both Gmail preference values, and offer Program Preferences when either
' is empty. Several toolbar buttons call PerformClick on a menu item, so the toolbar and the menu
' share one code path. Option Strict Off lets the Object returned by IIf be assigned to
' FilterIndex without a cast.
Option Strict Off
Option Explicit On

Imports GenSubs
Imports Microsoft.Office.Interop

Partial Class formMain
    Inherits System.Windows.Forms.Form

    'EMAIL Variables:
    '-----------------------------------------
    Private Sub tsbListCurrentTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbListCurrentTab.Click
        ' Dispatch uses the visible tab caption without its " (N)" count, so each Case string must
        ' match the rest exactly. Renaming a tab without editing its Case makes the button do nothing for that
        ' tab, because there is no Case Else.
        Select Case Split(frmAll2.TC.SelectedTab.Text, " (")(0).Trim
            ' For example, a tab captioned "Jobs (12)" splits on " (" into "Jobs" and "12)", and
            ' the first part, "Jobs", selects the Jobs case. A caption with no count passes
            ' through unchanged. The text and Excel export handlers called here are reused, so
            ' this button produces the same output as the matching menu command.
            Case "Employees"
                mnuRefsText_Click(sender, e)
            Case "Employee Teams"
                tsmiExportTeamsText_Click(sender, e)
            Case "Employee Team Memberships"
                txmiExportTmemsText_Click(sender, e)
            Case "Customers"
                mnuCustomersText_Click(sender, e)
            Case "Customer Sites"
                mnuSiteText_Click(sender, e)
            Case "Jobs"
                mnuJobsText_Click(sender, e)
            Case "Job Assignments"
                tsmiAssignmentsText_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' PerformClick raises the menu item's own Click event. Any change to what the menu command
    ''' does therefore also changes what this toolbar button does.
    ''' </summary>
    Private Sub tsbExcelRefSch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExcelRefSch.Click
        tsmiRefSchedulesExcel.PerformClick()
    End Sub

    ''' <summary>
    ''' This button hands off to the site schedule Excel menu item in the same way, so both reach
    ''' the same handler.
    ''' </summary>
    Private Sub tsbExcelSiteSch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExcelSiteSch.Click
        tsmiSiteSchedulesExcel.PerformClick()
    End Sub

    ''' <summary>
    ''' This button hands off to the employee schedule email menu item, so the Gmail preference
    ''' check in that path applies here too.
    ''' </summary>
    Private Sub tsbMailRefSch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMailRefSch.Click
        tsmiEmailRefsExcel.PerformClick()
    End Sub

    ''' <summary>
    ''' This button hands off to the site schedule email menu item, so it follows the same path as
    ''' choosing that item from the menu.
    ''' </summary>
    Private Sub tsbMailSiteSch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMailSiteSch.Click
        tsmiEmailSitesExcel.PerformClick()
    End Sub

    Private Sub tsbHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHelp.Click
        ' HelpNamespace is reassigned from HelpFile on every click, so a change to HelpFile is
        ' picked up the next time help opens.
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' This opens the same help file as the toolbar help button, but it shows the Index instead of
    ''' the Table of Contents.
    ''' </summary>
    Private Sub tsmiHelpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHelpIndex.Click
        HP.HelpNamespace = HelpFile
        Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.Index)
    End Sub

    Private Sub ContactBraveLioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactBraveLioToolStripMenuItem.Click
        ' Process.Start with a web address opens it through the shell in the default browser. The
        ' program waits for nothing and reads no result.
        System.Diagnostics.Process.Start("http://www.scheduler-vendor.example/Contact.aspx")
    End Sub

    Private Sub WorkSchedulerWebPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkSchedulerWebPageToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.scheduler-vendor.example/Work_Scheduler.aspx")
    End Sub

    Private Sub WorkSchedulerOnlineViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkSchedulerOnlineViewerToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.scheduler-vendor.example/WorkNet/WN_Login.aspx")
    End Sub

    ''' <summary>
    ''' When an MDI child window is maximized, WinForms merges that window's system menu item into
    ''' MenuStrip1, and this event fires for it.
    ''' </summary>
    Private Sub menuStrip1_ItemAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemEventArgs) Handles MenuStrip1.ItemAdded
        ' The type is compared by its full name string because MdiControlStrip+SystemMenuItem is a
        ' nested framework type that code cannot reference directly. Any other item added to the
        ' strip is left unchanged.
        If e.Item.GetType.ToString = "System.Windows.Forms.MdiControlStrip+SystemMenuItem" Then
            ' Image 8 of ilsMain replaces the system menu item's icon, and magenta pixels in that
            ' image are drawn as transparent.
            e.Item.Image = ilsMain.Images.Item(8)
            e.Item.ImageTransparentColor = Color.Magenta
        End If
    End Sub

    Private Sub tsmiEmailRefsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailRefsText.Click
        Try
            ' Or evaluates both Length checks. If either the address or the password is empty, the
            ' user is told and the send is held back.
            If Pref.AssignersGmailAddr.Length = 0 Or Pref.GmailPassword.Length = 0 Then
                MessageBox.Show("Assigners Gmail Address or Gmail Password is not currently set in 'Program Preferences'.", "Email not Entered in Program Preferences.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The send continues only if the preferences action leaves both values set
                ' once it returns.
                frmMain.tsmiProgramPreferences.PerformClick()
                If Pref.AssignersGmailAddr.Length = 0 Or Pref.GmailPassword.Length = 0 Then Exit Sub
            End If
            ' The "Text" argument selects the plain text form of the employee schedules. Any
            ' exception raised while building or sending them is caught below and shown in a
            ' message box.
            frmAll2.EmailRefScheds("Text")
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Employee Schedules." & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Private Sub tsmiEmailSiteText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailSitesText.Click
        Try
            ' This is the same Gmail preference gate as the employee schedule email. The send goes
            ' ahead only if both values are non-empty, either already or after Program Preferences
            ' closes.
            If Pref.AssignersGmailAddr.Length = 0 Or Pref.GmailPassword.Length = 0 Then
                MessageBox.Show("Assigners Gmail Address or Gmail Password is not currently set in 'Program Preferences'.", "Email not Entered in Program Preferences.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmMain.tsmiProgramPreferences.PerformClick()
                If Pref.AssignersGmailAddr.Length = 0 Or Pref.GmailPassword.Length = 0 Then Exit Sub
            End If
            ' The "Text" argument selects plain text site schedules, and the surrounding Try turns
            ' any failure into a message box.
            frmAll2.EmailSiteScheds("Text")
        Catch ex As Exception
            MessageBox.Show("Unexpected Exception while Emailing Site Schedules." & vbCrLf & vbCrLf & ex.Message, "Unexpected Exception", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Private Sub tsmiPrintRefsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrintRefsExcel.Click
        ' The print handlers differ only in the format string passed, "Excel" or "Text", and in
        ' whether employee or site schedules are printed.
        frmAll2.PrintRefScheds("Excel")
    End Sub

    Private Sub tsmiPrintRefsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrintRefsText.Click
        frmAll2.PrintRefScheds("Text")
    End Sub

    Private Sub tsmiPrintSiteExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrintSiteExcel.Click
        frmAll2.PrintSiteScheds("Excel")
    End Sub

    Private Sub tsmiPrintSiteText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrintSiteText.Click
        frmAll2.PrintSiteScheds("Text")
    End Sub

    Private Sub tsmiPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPrinterSetup.Click
        Try
            ' A new PrintDocument is attached each time so the page setup dialog has a document to
            ' work against. The settings that carry over between uses are held in PSDPageSettings
            ' and PSDPrinterSettings, not in this object.
            Dim pd As New Printing.PrintDocument

            PSD.Document = pd
            PSD.PageSettings = PSDPageSettings
            PSD.PrinterSettings = PSDPrinterSettings

            ' The stored settings are replaced only when the user confirms with OK. If the user
            ' cancels, the settings from earlier calls stay in place for later printing.
            If PSD.ShowDialog = Windows.Forms.DialogResult.OK Then
                PSDPageSettings = PSD.PageSettings
                PSDPrinterSettings = PSD.PrinterSettings

            End If
        Catch ex As Exception
            MessageBox.Show("Printer Setup encountered a problem:" & vbCrLf & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub tsmiImportSchoolsAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportSchoolsAccess.Click
        Try
            ' OF1 is a single dialog shared by every import command. Each handler sets all the
            ' properties it relies on, such as clearing FileName, so a value left over from an
            ' earlier import does not show up here.
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Access Database to Import the Customer names from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' Unlike the Excel and Text customer imports, the Access path is stored in
            ' ImportFileName rather than XCustomers.ImportFileName, and the first Import argument
            ' is True.
            ImportFileName = OF1.FileName
            XCustomers.Import(True, DSrc.AccessSS)
            ' InitTables runs only after Import returns without an exception. A failed import
            ' skips the refresh and goes straight to the message box.
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportSchoolsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportSchoolsExcel.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Excel file to Import the Customer names from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
            ' FilterIndex picks the filter pair in the dialog, counting from one. With ExcelExt
            ' "XLSX" or "xlsx", the ToLower comparison matches and index 2 selects the *.xlsx
            ' pair, while any other extension passes 0.
            OF1.FilterIndex = IIf(Pref.ExcelExt.ToLower = "xlsx", 2, 0)
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            XCustomers.ImportFileName = OF1.FileName
            XCustomers.Import(False, DSrc.Excel)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportSchoolsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportSchoolsText.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            ' Despite the title text shown in the dialog, the chosen file goes to XCustomers, the
            ' same importer used by the other customer import commands.
            OF1.Title = "Enter the Text File to Import the Employee names from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.txt|*.txt|*.*|*.*"
            OF1.FilterIndex = 1
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            XCustomers.ImportFileName = OF1.FileName
            XCustomers.Import(False, DSrc.Text)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiEmailRefsInternetPasswords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEmailRefsInternetPasswords.Click
        ' This has the same Gmail preference gate as the schedule emails, but no Try block
        ' surrounds it, so an exception from EmailRefPasswords is not caught in this handler.
        If Pref.AssignersGmailAddr.Length = 0 Or Pref.GmailPassword.Length = 0 Then
            MessageBox.Show("Assigners Gmail Address or Gmail Password is not currently set in 'Program Preferences'.", "Email not Entered in Program Preferences.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.tsmiProgramPreferences.PerformClick()
            If Pref.AssignersGmailAddr.Length = 0 Or Pref.GmailPassword.Length = 0 Then Exit Sub
        End If
        frmAll2.EmailRefPasswords()
    End Sub

    Private Sub tsmiCurrentDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCurrentDatabase.Click
        frmAll2.EmailCurrentDatabase()
    End Sub

    Private Sub tsmiSiteSchedules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSiteSchedules.Click

    End Sub

    Private Sub tsmiNotifiedConfirmedPaid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tsmiSetAssignments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSetAssignments.Click
        ' ShowDialog blocks this handler until the user closes the assignment form, so the Dispose
        ' call below runs only after the form is closed.
        Dim FrmSA As New formSetAssignments
        FrmSA.ShowDialog()
        ' Disposed here: left to the finalizer, Mono's date picker Dispose can fail at Exit.
        FrmSA.Dispose()
    End Sub

    Private Sub tsmiViewAssignments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewAssignments.Click
        Dim Ass1 As New clsAss
        ' ItemID is set to 0 and then passed straight to Show, so the view opens with item ID 0.
        Ass1.ItemID = 0 : Ass1.Show(Ass1.ItemID)
    End Sub

    Private Sub tsmiViewTeamForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewTeamForm.Click
        ' Setup runs before ShowDialog so the team form is prepared before it appears. Because
        ' ShowDialog is modal, InitTables then reloads the main tables only after the user closes
        ' the form, picking up any team edits.
        frmTeam.Setup()
        frmTeam.ShowDialog()
        frmAll2.InitTables()
    End Sub

    Private Sub tsmiImportAssignmentsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportAssignmentsExcel.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Excel file to Import the Assignments from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
            OF1.FilterIndex = IIf(Pref.ExcelExt.ToLower = "xlsx", 2, 0)
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' The path must be stored on XAsss before Import is called. The Excel and Text
            ' assignment imports differ only in the dialog filter and in the DSrc value passed.
            XAsss.ImportFileName = OF1.FileName
            XAsss.Import(False, DSrc.Excel)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportAssignmentsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportAssignmentsText.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Text File to Import the Assignments from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.txt|*.txt|*.*|*.*"
            OF1.FilterIndex = 1
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            XAsss.ImportFileName = OF1.FileName
            XAsss.Import(False, DSrc.Text)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiExportTeamsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExportTeamsExcel.Click
        ' Export to Excel and export to text each take the same Subject value. Only the frmAll2
        ' routine called decides the output format.
        frmAll2.OutputExcel(Subject.Teams)
    End Sub

    Private Sub tsmiExportTeamsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExportTeamsText.Click
        frmAll2.PutOutTextList(Subject.Teams)
    End Sub

    Private Sub txmiExportTmemsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txmiExportTmemsExcel.Click
        frmAll2.OutputExcel(Subject.TeamMemberships)
    End Sub

    Private Sub txmiExportTmemsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txmiExportTmemsText.Click
        frmAll2.PutOutTextList(Subject.TeamMemberships)
    End Sub

    Private Sub tsmiViewTmems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewTmems.Click
        ' This follows the team form pattern: Setup first, then the modal dialog, then InitTables
        ' to reload the main tables after the dialog closes.
        frmTmem.Setup()
        frmTmem.ShowDialog()
        frmAll2.InitTables()
    End Sub

    Private Sub tsmiImportTeamsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportTeamsExcel.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Excel file to Import the Teams from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
            OF1.FilterIndex = IIf(Pref.ExcelExt.ToLower = "xlsx", 2, 0)
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            XTeams.ImportFileName = OF1.FileName
            XTeams.Import(False, DSrc.Excel)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportTeamsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportTeamsText.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Text File to Import the Teams from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.txt|*.txt|*.*|*.*"
            OF1.FilterIndex = 1
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            XTeams.ImportFileName = OF1.FileName
            XTeams.Import(False, DSrc.Text)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportTeamsAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportTeamsAccess.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Access Database to Import the Teams from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.mdb|*.mdb|*.*|*.*"
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' Like the Access customer import, this stores the path in ImportFileName rather than
            ' on XTeams, and passes True with DSrc.AccessSS.
            ImportFileName = OF1.FileName
            XTeams.Import(True, DSrc.AccessSS)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportTmemExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportTmemExcel.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Excel file to Import the Team Memberships from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
            OF1.FilterIndex = IIf(Pref.ExcelExt.ToLower = "xlsx", 2, 0)
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' Team membership imports store the path on XTmems and then refresh the main tables
            ' through InitTables, the same sequence as the other importers.
            XTmems.ImportFileName = OF1.FileName
            XTmems.Import(False, DSrc.Excel)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportSitesExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportSitesExcel.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Excel file to Import the Customer Sites from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
            OF1.FilterIndex = IIf(Pref.ExcelExt.ToLower = "xlsx", 2, 0)
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' Site imports follow the same sequence as the other importers: set
            ' XSites.ImportFileName, call Import with the chosen DSrc, then call InitTables.
            XSites.ImportFileName = OF1.FileName
            XSites.Import(False, DSrc.Excel)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportSitesText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportSitesText.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Text File to Import the Customer Sites from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.txt|*.txt|*.*|*.*"
            OF1.FilterIndex = 1
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            XSites.ImportFileName = OF1.FileName
            XSites.Import(False, DSrc.Text)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportJobsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportJobsExcel.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Excel file to Import the Jobs from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.xls|*.xls|*.xlsx|*.xlsx|*.*|*.*"
            OF1.FilterIndex = IIf(Pref.ExcelExt.ToLower = "xlsx", 2, 0)
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' Job imports from Excel and from text both go through XJobs. Only the dialog filter
            ' and the DSrc value passed to Import differ between the two handlers.
            XJobs.ImportFileName = OF1.FileName
            XJobs.Import(False, DSrc.Excel)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' This menu item imports jobs from a text file. Its handler mirrors the other text imports:
    ''' FilterIndex 1 selects the *.txt pair.
    ''' </summary>
    Private Sub FromATextFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromATextFileToolStripMenuItem.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Text File to Import the Jobs from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.txt|*.txt|*.*|*.*"
            OF1.FilterIndex = 1
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            XJobs.ImportFileName = OF1.FileName
            XJobs.Import(False, DSrc.Text)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsmiImportAssignments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportAssignments.Click

    End Sub

    Private Sub tsmiDBStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiDBStats.Click
        ' The item tables must be initialized before ShowDBCompanyStats runs, so the statistics
        ' are computed from freshly built arrays and not from data left by an earlier call.
        frmAll2.InitAllItemsTables() ' This initializes the arrays of All Objects to be Counted.
        ShowDBCompanyStats()
    End Sub

    Private Sub tsmiImportTmemText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImportTmemText.Click
        Try
            OF1.InitialDirectory = Pref.DBDir
            OF1.FileName = ""
            OF1.Title = "Enter the Text File to Import the Team Memberships from."
            OF1.CheckFileExists = True
            OF1.Filter = "*.txt|*.txt|*.*|*.*"
            OF1.FilterIndex = 1
            If OF1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' Text team membership import: the path is set on XTmems first, then Import reads it
            ' with DSrc.Text.
            XTmems.ImportFileName = OF1.FileName
            XTmems.Import(False, DSrc.Text)
            frmAll2.InitTables()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unexpected exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub CheckAndSendReminderEmailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAndSendReminderEmailsToolStripMenuItem.Click
        'Check & Send Reminder Emails
        bSendReminderEmailForce = True
        ChkAndSendReminderEmail()
        bSendReminderEmailForce = False
    End Sub
End Class
