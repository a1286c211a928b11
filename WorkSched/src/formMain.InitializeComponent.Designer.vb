Partial Class formMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMain))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OF1 = New System.Windows.Forms.OpenFileDialog
        Me.HP = New System.Windows.Forms.HelpProvider
        Me.stbMain = New System.Windows.Forms.StatusBar
        Me.pnlDBName = New System.Windows.Forms.StatusBarPanel
        Me.pnlDate = New System.Windows.Forms.StatusBarPanel
        Me.ilsMain = New System.Windows.Forms.ImageList(Me.components)
        Me.SF1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbNew = New System.Windows.Forms.ToolStripButton
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbShowListAllForm = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.tsbListCurrentTab = New System.Windows.Forms.ToolStripButton
        Me.tsbExcelCurrentTab = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCalendar = New System.Windows.Forms.ToolStripButton
        Me.tsbExcelRefSch = New System.Windows.Forms.ToolStripButton
        Me.tsbExcelSiteSch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbMailRefSch = New System.Windows.Forms.ToolStripButton
        Me.tsbMailSiteSch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.tsmiProgram = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiProgramPreferences = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOpenExistingDB = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOpenExistingSSDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCreateNewDB = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCreateNewSSDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCompanies = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportRefs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportRefsAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportRefsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportRefsText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportTeams = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportTeamsAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportTeamsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportTeamsText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportTmem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportTmemAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportTmemExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportTmemText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportSchools = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportSchoolsAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportSchoolsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportSchoolsText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportSites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportSitesAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportSitesExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportSitesText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportJobs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportJobsAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportJobsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.FromATextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportAssignments = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportAssignmentsAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportAssignmentsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportAssignmentsText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportCompany = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportCompanyAccess = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiImportCompanySS = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.DatabasePreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDBStats = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRefSchedules = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRefSchedulesExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRefSchedulesText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmpSchedulesCal = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSiteSchedules = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSiteSchedulesExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSiteSchedulesText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSiteSchedulesCal = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRefs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRefsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRefsText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExportTeams = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExportTeamsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExportTeamsText = New System.Windows.Forms.ToolStripMenuItem
        Me.txmiExportTmems = New System.Windows.Forms.ToolStripMenuItem
        Me.txmiExportTmemsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.txmiExportTmemsText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCustomers = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCustomersExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCustomersText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSitesExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSitesText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiJobs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiJobsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiJobsText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAssignments = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAssignmentsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAssignmentsText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmail = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmailRefs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmailRefsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmailRefsText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmailEmpsCal = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmailRefsInternetPasswords = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckAndSendReminderEmailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmailSites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmailSitesExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmailSitesText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEmailSitesCal = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSSSS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCurrentDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintRefs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintRefsExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintRefsText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintEmpsCal = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintSites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintSiteExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintSiteText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintSiteCal = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiPrinterSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiView = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiToolBar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiStatusBar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewAllList = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewRefForm = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewTeamForm = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewTmems = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewCustomers = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewSites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewJobs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewAssignments = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCalendar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTools = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCreateSites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCreateJobs = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiJobDates = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSetAssignments = New System.Windows.Forms.ToolStripMenuItem
        Me.SetWebAnnouncementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiGroupEmail = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHelpContents = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHelpIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.WorkSchedulerWebPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkSchedulerOnlineViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContactBraveLioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TmrReminderEmail = New System.Windows.Forms.Timer(Me.components)
        Me.tsmiQuickAdd = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.pnlDBName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'OF1
        '
        '
        'HP
        '
        Me.HP.HelpNamespace = "C:\VELLENIX\Dev\WorkSched\RefSchedHelp.chm"
        '
        'stbMain
        '
        Me.stbMain.Location = New System.Drawing.Point(0, 79)
        Me.stbMain.Name = "stbMain"
        Me.stbMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlDBName, Me.pnlDate})
        Me.stbMain.ShowPanels = True
        Me.stbMain.Size = New System.Drawing.Size(673, 20)
        Me.stbMain.TabIndex = 1
        Me.stbMain.Text = "StatusBar1"
        '
        'pnlDBName
        '
        Me.pnlDBName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlDBName.Name = "pnlDBName"
        Me.pnlDBName.Width = 556
        '
        'pnlDate
        '
        Me.pnlDate.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.pnlDate.Name = "pnlDate"
        '
        'ilsMain
        '
        Me.ilsMain.ImageStream = CType(resources.GetObject("ilsMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsMain.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsMain.Images.SetKeyName(0, "")
        Me.ilsMain.Images.SetKeyName(1, "")
        Me.ilsMain.Images.SetKeyName(2, "")
        Me.ilsMain.Images.SetKeyName(3, "")
        Me.ilsMain.Images.SetKeyName(4, "")
        Me.ilsMain.Images.SetKeyName(5, "")
        Me.ilsMain.Images.SetKeyName(6, "Mail1616.ico")
        Me.ilsMain.Images.SetKeyName(7, "CLOCK02.ICO")
        Me.ilsMain.Images.SetKeyName(8, "Web_GlobalAppClass.ico")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsbOpen, Me.ToolStripSeparator1, Me.tsbShowListAllForm, Me.toolStripSeparator, Me.tsbListCurrentTab, Me.tsbExcelCurrentTab, Me.ToolStripSeparator2, Me.tsbCalendar, Me.tsbExcelRefSch, Me.tsbExcelSiteSch, Me.ToolStripSeparator3, Me.tsbMailRefSch, Me.tsbMailSiteSch, Me.ToolStripSeparator4, Me.tsbHelp, Me.tsbSave, Me.PrintToolStripButton})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(673, 38)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbNew
        '
        Me.tsbNew.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(35, 35)
        Me.tsbNew.Text = "&New"
        Me.tsbNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbNew.ToolTipText = "Create New Database"
        '
        'tsbOpen
        '
        Me.tsbOpen.Image = CType(resources.GetObject("tsbOpen.Image"), System.Drawing.Image)
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(40, 35)
        Me.tsbOpen.Text = "&Open"
        Me.tsbOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbOpen.ToolTipText = "Open Database"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'tsbShowListAllForm
        '
        Me.tsbShowListAllForm.Image = CType(resources.GetObject("tsbShowListAllForm.Image"), System.Drawing.Image)
        Me.tsbShowListAllForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowListAllForm.Name = "tsbShowListAllForm"
        Me.tsbShowListAllForm.Size = New System.Drawing.Size(36, 35)
        Me.tsbShowListAllForm.Text = "View"
        Me.tsbShowListAllForm.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbShowListAllForm.ToolTipText = "Show and Refresh All List Form Grids and Item Lists"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 38)
        '
        'tsbListCurrentTab
        '
        Me.tsbListCurrentTab.Image = CType(resources.GetObject("tsbListCurrentTab.Image"), System.Drawing.Image)
        Me.tsbListCurrentTab.ImageTransparentColor = System.Drawing.Color.Gray
        Me.tsbListCurrentTab.Name = "tsbListCurrentTab"
        Me.tsbListCurrentTab.Size = New System.Drawing.Size(48, 35)
        Me.tsbListCurrentTab.Text = "TabList"
        Me.tsbListCurrentTab.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbListCurrentTab.ToolTipText = "Export Current Tab's List to Text File"
        '
        'tsbExcelCurrentTab
        '
        Me.tsbExcelCurrentTab.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsbExcelCurrentTab.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExcelCurrentTab.Name = "tsbExcelCurrentTab"
        Me.tsbExcelCurrentTab.Size = New System.Drawing.Size(48, 35)
        Me.tsbExcelCurrentTab.Text = "TabList"
        Me.tsbExcelCurrentTab.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExcelCurrentTab.ToolTipText = "Export Current Tab's List to Excel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'tsbCalendar
        '
        Me.tsbCalendar.Image = CType(resources.GetObject("tsbCalendar.Image"), System.Drawing.Image)
        Me.tsbCalendar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCalendar.Name = "tsbCalendar"
        Me.tsbCalendar.Size = New System.Drawing.Size(58, 35)
        Me.tsbCalendar.Text = "Calendar"
        Me.tsbCalendar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCalendar.ToolTipText = "View Schedules in Calendar form"
        '
        'tsbExcelRefSch
        '
        Me.tsbExcelRefSch.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsbExcelRefSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExcelRefSch.Name = "tsbExcelRefSch"
        Me.tsbExcelRefSch.Size = New System.Drawing.Size(98, 35)
        Me.tsbExcelRefSch.Text = "Employee Sched"
        Me.tsbExcelRefSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExcelRefSch.ToolTipText = "Export Employee Schedules to Excel Files"
        '
        'tsbExcelSiteSch
        '
        Me.tsbExcelSiteSch.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsbExcelSiteSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExcelSiteSch.Name = "tsbExcelSiteSch"
        Me.tsbExcelSiteSch.Size = New System.Drawing.Size(65, 35)
        Me.tsbExcelSiteSch.Text = "Site Sched"
        Me.tsbExcelSiteSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExcelSiteSch.ToolTipText = "Export Site Schedules to Excel Files"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'tsbMailRefSch
        '
        Me.tsbMailRefSch.Image = CType(resources.GetObject("tsbMailRefSch.Image"), System.Drawing.Image)
        Me.tsbMailRefSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMailRefSch.Name = "tsbMailRefSch"
        Me.tsbMailRefSch.Size = New System.Drawing.Size(98, 35)
        Me.tsbMailRefSch.Text = "Employee Sched"
        Me.tsbMailRefSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbMailRefSch.ToolTipText = "Email Excel Employee Schedules to Employees"
        '
        'tsbMailSiteSch
        '
        Me.tsbMailSiteSch.Image = My.Resources.Resources.NewMessageHS
        Me.tsbMailSiteSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMailSiteSch.Name = "tsbMailSiteSch"
        Me.tsbMailSiteSch.Size = New System.Drawing.Size(65, 35)
        Me.tsbMailSiteSch.Text = "Site Sched"
        Me.tsbMailSiteSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbMailSiteSch.ToolTipText = "Email Excel Site Schedules to SiteContactes"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 38)
        '
        'tsbHelp
        '
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(36, 35)
        Me.tsbHelp.Text = "He&lp"
        Me.tsbHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbHelp.ToolTipText = "Show Employee Sheduler Help"
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(23, 20)
        Me.tsbSave.Text = "&Save"
        Me.tsbSave.Visible = False
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 20)
        Me.PrintToolStripButton.Text = "&Print"
        Me.PrintToolStripButton.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiProgram, Me.tsmiDatabase, Me.tsmiFiles, Me.tsmiView, Me.tsmiTools, Me.tsmiHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(673, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmiProgram
        '
        Me.tsmiProgram.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiProgramPreferences, Me.tsmiExit})
        Me.tsmiProgram.Name = "tsmiProgram"
        Me.tsmiProgram.Size = New System.Drawing.Size(65, 20)
        Me.tsmiProgram.Text = "&Program"
        Me.tsmiProgram.ToolTipText = "Program Options"
        '
        'tsmiProgramPreferences
        '
        Me.tsmiProgramPreferences.Image = My.Resources.Resources.PropertiesHS
        Me.tsmiProgramPreferences.Name = "tsmiProgramPreferences"
        Me.tsmiProgramPreferences.Size = New System.Drawing.Size(193, 22)
        Me.tsmiProgramPreferences.Text = "&Program Preferences..."
        Me.tsmiProgramPreferences.ToolTipText = "Preferences for the Work Scheduler Windows Application"
        '
        'tsmiExit
        '
        Me.tsmiExit.Image = My.Resources.Resources.DeleteHS
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Size = New System.Drawing.Size(193, 22)
        Me.tsmiExit.Text = "&Exit"
        Me.tsmiExit.ToolTipText = "Exit Work Scheduler Application"
        '
        'tsmiDatabase
        '
        Me.tsmiDatabase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOpenExistingDB, Me.tsmiOpenExistingSSDatabase, Me.tsmiCreateNewDB, Me.tsmiCreateNewSSDatabase, Me.tsmiCompanies, Me.tsmiImport, Me.tsmiQuickAdd, Me.ToolStripMenuItem1, Me.DatabasePreferencesToolStripMenuItem, Me.tsmiDBStats})
        Me.tsmiDatabase.Name = "tsmiDatabase"
        Me.tsmiDatabase.Size = New System.Drawing.Size(67, 20)
        Me.tsmiDatabase.Text = "&Database"
        Me.tsmiDatabase.ToolTipText = "Database Options"
        '
        'tsmiOpenExistingDB
        '
        Me.tsmiOpenExistingDB.Image = CType(resources.GetObject("tsmiOpenExistingDB.Image"), System.Drawing.Image)
        Me.tsmiOpenExistingDB.Name = "tsmiOpenExistingDB"
        Me.tsmiOpenExistingDB.Size = New System.Drawing.Size(260, 22)
        Me.tsmiOpenExistingDB.Text = "&Open Existing Access Database..."
        Me.tsmiOpenExistingDB.ToolTipText = "Open an existing Work Scheduler Access Database"
        '
        'tsmiOpenExistingSSDatabase
        '
        Me.tsmiOpenExistingSSDatabase.Image = My.Resources.Resources.Open
        Me.tsmiOpenExistingSSDatabase.Name = "tsmiOpenExistingSSDatabase"
        Me.tsmiOpenExistingSSDatabase.Size = New System.Drawing.Size(260, 22)
        Me.tsmiOpenExistingSSDatabase.Text = "&Open Existing Sql Server Database..."
        Me.tsmiOpenExistingSSDatabase.ToolTipText = "Open an existing Work Scheduler Sql Server Database"
        '
        'tsmiCreateNewDB
        '
        Me.tsmiCreateNewDB.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiCreateNewDB.Name = "tsmiCreateNewDB"
        Me.tsmiCreateNewDB.Size = New System.Drawing.Size(260, 22)
        Me.tsmiCreateNewDB.Text = "&Create New Access Database..."
        Me.tsmiCreateNewDB.ToolTipText = "Create a New Work Scheduler Access Database"
        '
        'tsmiCreateNewSSDatabase
        '
        Me.tsmiCreateNewSSDatabase.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiCreateNewSSDatabase.Name = "tsmiCreateNewSSDatabase"
        Me.tsmiCreateNewSSDatabase.Size = New System.Drawing.Size(260, 22)
        Me.tsmiCreateNewSSDatabase.Text = "&Create New Sql Server Database..."
        Me.tsmiCreateNewSSDatabase.ToolTipText = "Create a New Work Scheduler Sql Server Database"
        '
        'tsmiCompanies
        '
        Me.tsmiCompanies.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiCompanies.Name = "tsmiCompanies"
        Me.tsmiCompanies.Size = New System.Drawing.Size(260, 22)
        Me.tsmiCompanies.Text = "Companies..."
        Me.tsmiCompanies.ToolTipText = "Manage Companies (Sub Databases)"
        '
        'tsmiImport
        '
        Me.tsmiImport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportRefs, Me.tsmiImportTeams, Me.tsmiImportTmem, Me.tsmiImportSchools, Me.tsmiImportSites, Me.tsmiImportJobs, Me.tsmiImportAssignments, Me.tsmiImportCompany})
        Me.tsmiImport.Image = CType(resources.GetObject("tsmiImport.Image"), System.Drawing.Image)
        Me.tsmiImport.Name = "tsmiImport"
        Me.tsmiImport.Size = New System.Drawing.Size(260, 22)
        Me.tsmiImport.Text = "&Import"
        '
        'tsmiImportRefs
        '
        Me.tsmiImportRefs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportRefsAccess, Me.tsmiImportRefsExcel, Me.tsmiImportRefsText})
        Me.tsmiImportRefs.Image = My.Resources.Resources.Employee
        Me.tsmiImportRefs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiImportRefs.Name = "tsmiImportRefs"
        Me.tsmiImportRefs.Size = New System.Drawing.Size(233, 22)
        Me.tsmiImportRefs.Text = "&Employees"
        '
        'tsmiImportRefsAccess
        '
        Me.tsmiImportRefsAccess.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportRefsAccess.Name = "tsmiImportRefsAccess"
        Me.tsmiImportRefsAccess.Size = New System.Drawing.Size(220, 22)
        Me.tsmiImportRefsAccess.Text = "From an &Access Database ..."
        Me.tsmiImportRefsAccess.ToolTipText = "Import a list of Employees to current database from another Work Scheduler databa" & _
            "se"
        '
        'tsmiImportRefsExcel
        '
        Me.tsmiImportRefsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportRefsExcel.Name = "tsmiImportRefsExcel"
        Me.tsmiImportRefsExcel.Size = New System.Drawing.Size(220, 22)
        Me.tsmiImportRefsExcel.Text = "From an &Excel file..."
        Me.tsmiImportRefsExcel.ToolTipText = "Import a list of Employees to current database from an Excel File"
        '
        'tsmiImportRefsText
        '
        Me.tsmiImportRefsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportRefsText.Name = "tsmiImportRefsText"
        Me.tsmiImportRefsText.Size = New System.Drawing.Size(220, 22)
        Me.tsmiImportRefsText.Text = "From a Text file..."
        Me.tsmiImportRefsText.ToolTipText = "Import a list of Employees to current database from a Text File"
        '
        'tsmiImportTeams
        '
        Me.tsmiImportTeams.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportTeamsAccess, Me.tsmiImportTeamsExcel, Me.tsmiImportTeamsText})
        Me.tsmiImportTeams.Image = My.Resources.Resources.userAccounts
        Me.tsmiImportTeams.Name = "tsmiImportTeams"
        Me.tsmiImportTeams.Size = New System.Drawing.Size(233, 22)
        Me.tsmiImportTeams.Text = "Employee &Teams"
        '
        'tsmiImportTeamsAccess
        '
        Me.tsmiImportTeamsAccess.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportTeamsAccess.Name = "tsmiImportTeamsAccess"
        Me.tsmiImportTeamsAccess.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportTeamsAccess.Text = "From an Access Database..."
        Me.tsmiImportTeamsAccess.ToolTipText = "Import Employee Teams to current database from an Access Database"
        '
        'tsmiImportTeamsExcel
        '
        Me.tsmiImportTeamsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportTeamsExcel.Name = "tsmiImportTeamsExcel"
        Me.tsmiImportTeamsExcel.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportTeamsExcel.Text = "From an Excel File..."
        Me.tsmiImportTeamsExcel.ToolTipText = "Import Employee Teams to current database from an Excel File"
        '
        'tsmiImportTeamsText
        '
        Me.tsmiImportTeamsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportTeamsText.Name = "tsmiImportTeamsText"
        Me.tsmiImportTeamsText.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportTeamsText.Text = "From a Text File..."
        Me.tsmiImportTeamsText.ToolTipText = "Import Employee Teams to current database from a Text File"
        '
        'tsmiImportTmem
        '
        Me.tsmiImportTmem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportTmemAccess, Me.tsmiImportTmemExcel, Me.tsmiImportTmemText})
        Me.tsmiImportTmem.Image = My.Resources.Resources.HtmlBalanceBracesHS
        Me.tsmiImportTmem.Name = "tsmiImportTmem"
        Me.tsmiImportTmem.Size = New System.Drawing.Size(233, 22)
        Me.tsmiImportTmem.Text = "Employee Team &Memberships"
        '
        'tsmiImportTmemAccess
        '
        Me.tsmiImportTmemAccess.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportTmemAccess.Name = "tsmiImportTmemAccess"
        Me.tsmiImportTmemAccess.Size = New System.Drawing.Size(220, 22)
        Me.tsmiImportTmemAccess.Text = "From an &Access Database ..."
        '
        'tsmiImportTmemExcel
        '
        Me.tsmiImportTmemExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportTmemExcel.Name = "tsmiImportTmemExcel"
        Me.tsmiImportTmemExcel.Size = New System.Drawing.Size(220, 22)
        Me.tsmiImportTmemExcel.Text = "From an Excel File..."
        Me.tsmiImportTmemExcel.ToolTipText = "Import Employee Team Membership to current database from an Excel File"
        '
        'tsmiImportTmemText
        '
        Me.tsmiImportTmemText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportTmemText.Name = "tsmiImportTmemText"
        Me.tsmiImportTmemText.Size = New System.Drawing.Size(220, 22)
        Me.tsmiImportTmemText.Text = "From a Text File..."
        Me.tsmiImportTmemText.ToolTipText = "Import Employee Team Membership to current database from a Text File"
        '
        'tsmiImportSchools
        '
        Me.tsmiImportSchools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportSchoolsAccess, Me.tsmiImportSchoolsExcel, Me.tsmiImportSchoolsText})
        Me.tsmiImportSchools.Image = My.Resources.Resources.user
        Me.tsmiImportSchools.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiImportSchools.Name = "tsmiImportSchools"
        Me.tsmiImportSchools.Size = New System.Drawing.Size(233, 22)
        Me.tsmiImportSchools.Text = "Customers"
        '
        'tsmiImportSchoolsAccess
        '
        Me.tsmiImportSchoolsAccess.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportSchoolsAccess.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiImportSchoolsAccess.Name = "tsmiImportSchoolsAccess"
        Me.tsmiImportSchoolsAccess.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSchoolsAccess.Text = "From an Access Database..."
        Me.tsmiImportSchoolsAccess.ToolTipText = "Import a list of Customers to current database from another Work Scheduler databa" & _
            "se"
        '
        'tsmiImportSchoolsExcel
        '
        Me.tsmiImportSchoolsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportSchoolsExcel.Name = "tsmiImportSchoolsExcel"
        Me.tsmiImportSchoolsExcel.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSchoolsExcel.Text = "From an Excel File..."
        Me.tsmiImportSchoolsExcel.ToolTipText = "Import a list of Customers to current database from an Excel File"
        '
        'tsmiImportSchoolsText
        '
        Me.tsmiImportSchoolsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportSchoolsText.Name = "tsmiImportSchoolsText"
        Me.tsmiImportSchoolsText.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSchoolsText.Text = "From a Text File..."
        Me.tsmiImportSchoolsText.ToolTipText = "Import a list of Customers to current database from a Text File"
        '
        'tsmiImportSites
        '
        Me.tsmiImportSites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportSitesAccess, Me.tsmiImportSitesExcel, Me.tsmiImportSitesText})
        Me.tsmiImportSites.Image = My.Resources.Resources.Web
        Me.tsmiImportSites.Name = "tsmiImportSites"
        Me.tsmiImportSites.Size = New System.Drawing.Size(233, 22)
        Me.tsmiImportSites.Text = "Customer Sites"
        '
        'tsmiImportSitesAccess
        '
        Me.tsmiImportSitesAccess.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportSitesAccess.Name = "tsmiImportSitesAccess"
        Me.tsmiImportSitesAccess.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSitesAccess.Text = "From an Access Database..."
        '
        'tsmiImportSitesExcel
        '
        Me.tsmiImportSitesExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportSitesExcel.Name = "tsmiImportSitesExcel"
        Me.tsmiImportSitesExcel.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSitesExcel.Text = "From an Excel File..."
        Me.tsmiImportSitesExcel.ToolTipText = "Import Customer Sites to current database from an Excel File"
        '
        'tsmiImportSitesText
        '
        Me.tsmiImportSitesText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportSitesText.Name = "tsmiImportSitesText"
        Me.tsmiImportSitesText.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportSitesText.Text = "From a Text File..."
        Me.tsmiImportSitesText.ToolTipText = "Import Customer Sites to current database from a Text File"
        '
        'tsmiImportJobs
        '
        Me.tsmiImportJobs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportJobsAccess, Me.tsmiImportJobsExcel, Me.FromATextFileToolStripMenuItem})
        Me.tsmiImportJobs.Image = My.Resources.Resources.TaskHS1
        Me.tsmiImportJobs.Name = "tsmiImportJobs"
        Me.tsmiImportJobs.Size = New System.Drawing.Size(233, 22)
        Me.tsmiImportJobs.Text = "Jobs"
        '
        'tsmiImportJobsAccess
        '
        Me.tsmiImportJobsAccess.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportJobsAccess.Name = "tsmiImportJobsAccess"
        Me.tsmiImportJobsAccess.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportJobsAccess.Text = "From an Access Database..."
        '
        'tsmiImportJobsExcel
        '
        Me.tsmiImportJobsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportJobsExcel.Name = "tsmiImportJobsExcel"
        Me.tsmiImportJobsExcel.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportJobsExcel.Text = "From an Excel File..."
        Me.tsmiImportJobsExcel.ToolTipText = "Import Jobs to current database from an Excel File"
        '
        'FromATextFileToolStripMenuItem
        '
        Me.FromATextFileToolStripMenuItem.Image = My.Resources.Resources.ShowRulelinesHS
        Me.FromATextFileToolStripMenuItem.Name = "FromATextFileToolStripMenuItem"
        Me.FromATextFileToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.FromATextFileToolStripMenuItem.Text = "From a Text File..."
        Me.FromATextFileToolStripMenuItem.ToolTipText = "Import Jobs to current database from a Text File"
        '
        'tsmiImportAssignments
        '
        Me.tsmiImportAssignments.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportAssignmentsAccess, Me.tsmiImportAssignmentsExcel, Me.tsmiImportAssignmentsText})
        Me.tsmiImportAssignments.Image = My.Resources.Resources.FontDialogHS
        Me.tsmiImportAssignments.Name = "tsmiImportAssignments"
        Me.tsmiImportAssignments.Size = New System.Drawing.Size(233, 22)
        Me.tsmiImportAssignments.Text = "Job &Assignments"
        '
        'tsmiImportAssignmentsAccess
        '
        Me.tsmiImportAssignmentsAccess.Image = My.Resources.Resources.tsmiCreateNewDB_Image
        Me.tsmiImportAssignmentsAccess.Name = "tsmiImportAssignmentsAccess"
        Me.tsmiImportAssignmentsAccess.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportAssignmentsAccess.Text = "From an Access Database..."
        '
        'tsmiImportAssignmentsExcel
        '
        Me.tsmiImportAssignmentsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiImportAssignmentsExcel.Name = "tsmiImportAssignmentsExcel"
        Me.tsmiImportAssignmentsExcel.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportAssignmentsExcel.Text = "From an Excel File..."
        Me.tsmiImportAssignmentsExcel.ToolTipText = "Import Job Assignments to current database from an Excel File"
        '
        'tsmiImportAssignmentsText
        '
        Me.tsmiImportAssignmentsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiImportAssignmentsText.Name = "tsmiImportAssignmentsText"
        Me.tsmiImportAssignmentsText.Size = New System.Drawing.Size(217, 22)
        Me.tsmiImportAssignmentsText.Text = "From a Text File..."
        Me.tsmiImportAssignmentsText.ToolTipText = "Import Job Assignments to current database from a Text File"
        '
        'tsmiImportCompany
        '
        Me.tsmiImportCompany.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportCompanyAccess, Me.tsmiImportCompanySS})
        Me.tsmiImportCompany.Image = My.Resources.Resources.tsmiCreateNewDB1
        Me.tsmiImportCompany.Name = "tsmiImportCompany"
        Me.tsmiImportCompany.Size = New System.Drawing.Size(233, 22)
        Me.tsmiImportCompany.Text = "Company"
        '
        'tsmiImportCompanyAccess
        '
        Me.tsmiImportCompanyAccess.Image = My.Resources.Resources.tsmiCreateNewDB1
        Me.tsmiImportCompanyAccess.Name = "tsmiImportCompanyAccess"
        Me.tsmiImportCompanyAccess.Size = New System.Drawing.Size(225, 22)
        Me.tsmiImportCompanyAccess.Text = "From an Access Database..."
        '
        'tsmiImportCompanySS
        '
        Me.tsmiImportCompanySS.Image = My.Resources.Resources.tsmiCreateNewDB1
        Me.tsmiImportCompanySS.Name = "tsmiImportCompanySS"
        Me.tsmiImportCompanySS.Size = New System.Drawing.Size(225, 22)
        Me.tsmiImportCompanySS.Text = "From a Sql Server Database..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(257, 6)
        '
        'DatabasePreferencesToolStripMenuItem
        '
        Me.DatabasePreferencesToolStripMenuItem.Image = My.Resources.Resources.PropertiesHS
        Me.DatabasePreferencesToolStripMenuItem.Name = "DatabasePreferencesToolStripMenuItem"
        Me.DatabasePreferencesToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.DatabasePreferencesToolStripMenuItem.Text = "Database &Preferences..."
        Me.DatabasePreferencesToolStripMenuItem.ToolTipText = "Preferences for current Work Scheduler database"
        '
        'tsmiDBStats
        '
        Me.tsmiDBStats.Image = My.Resources.Resources.ActualSizeHS
        Me.tsmiDBStats.Name = "tsmiDBStats"
        Me.tsmiDBStats.Size = New System.Drawing.Size(260, 22)
        Me.tsmiDBStats.Text = "Database &Stats..."
        Me.tsmiDBStats.ToolTipText = "Show Database Count Statistics"
        '
        'tsmiFiles
        '
        Me.tsmiFiles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiExport, Me.tsmiEmail, Me.tsmiPrint, Me.toolStripSeparator6, Me.tsmiPrinterSetup, Me.ToolStripMenuItem4})
        Me.tsmiFiles.Name = "tsmiFiles"
        Me.tsmiFiles.Size = New System.Drawing.Size(42, 20)
        Me.tsmiFiles.Text = "&Files"
        Me.tsmiFiles.ToolTipText = "Schedules and Lists"
        '
        'tsmiExport
        '
        Me.tsmiExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRefSchedules, Me.tsmiSiteSchedules, Me.tsmiRefs, Me.tsmiExportTeams, Me.txmiExportTmems, Me.tsmiCustomers, Me.tsmiSites, Me.tsmiJobs, Me.tsmiAssignments})
        Me.tsmiExport.Image = CType(resources.GetObject("tsmiExport.Image"), System.Drawing.Image)
        Me.tsmiExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiExport.Name = "tsmiExport"
        Me.tsmiExport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmiExport.Size = New System.Drawing.Size(151, 22)
        Me.tsmiExport.Text = "&Export"
        '
        'tsmiRefSchedules
        '
        Me.tsmiRefSchedules.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRefSchedulesExcel, Me.tsmiRefSchedulesText, Me.tsmiEmpSchedulesCal})
        Me.tsmiRefSchedules.Image = My.Resources.Resources.Employee
        Me.tsmiRefSchedules.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiRefSchedules.Name = "tsmiRefSchedules"
        Me.tsmiRefSchedules.Size = New System.Drawing.Size(233, 22)
        Me.tsmiRefSchedules.Text = "&Employee Schedules"
        '
        'tsmiRefSchedulesExcel
        '
        Me.tsmiRefSchedulesExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiRefSchedulesExcel.Name = "tsmiRefSchedulesExcel"
        Me.tsmiRefSchedulesExcel.Size = New System.Drawing.Size(172, 22)
        Me.tsmiRefSchedulesExcel.Text = "To &Excel Files..."
        Me.tsmiRefSchedulesExcel.ToolTipText = "Export selected Employee Schedules to Excel Files"
        '
        'tsmiRefSchedulesText
        '
        Me.tsmiRefSchedulesText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiRefSchedulesText.Name = "tsmiRefSchedulesText"
        Me.tsmiRefSchedulesText.Size = New System.Drawing.Size(172, 22)
        Me.tsmiRefSchedulesText.Text = "To &Text Files..."
        Me.tsmiRefSchedulesText.ToolTipText = "Export selected Employee Schedules to Text Files"
        '
        'tsmiEmpSchedulesCal
        '
        Me.tsmiEmpSchedulesCal.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiEmpSchedulesCal.Name = "tsmiEmpSchedulesCal"
        Me.tsmiEmpSchedulesCal.Size = New System.Drawing.Size(172, 22)
        Me.tsmiEmpSchedulesCal.Text = "To &Calendar Files..."
        Me.tsmiEmpSchedulesCal.ToolTipText = "Export selected Employee Schedules to Calendar jpg Files"
        '
        'tsmiSiteSchedules
        '
        Me.tsmiSiteSchedules.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSiteSchedulesExcel, Me.tsmiSiteSchedulesText, Me.tsmiSiteSchedulesCal})
        Me.tsmiSiteSchedules.Image = My.Resources.Resources.Web
        Me.tsmiSiteSchedules.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiSiteSchedules.Name = "tsmiSiteSchedules"
        Me.tsmiSiteSchedules.Size = New System.Drawing.Size(233, 22)
        Me.tsmiSiteSchedules.Text = "&Site Schedules"
        '
        'tsmiSiteSchedulesExcel
        '
        Me.tsmiSiteSchedulesExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiSiteSchedulesExcel.Name = "tsmiSiteSchedulesExcel"
        Me.tsmiSiteSchedulesExcel.Size = New System.Drawing.Size(172, 22)
        Me.tsmiSiteSchedulesExcel.Text = "To &Excel Files..."
        Me.tsmiSiteSchedulesExcel.ToolTipText = "Export selected Site Schedules to Excel Files"
        '
        'tsmiSiteSchedulesText
        '
        Me.tsmiSiteSchedulesText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiSiteSchedulesText.Name = "tsmiSiteSchedulesText"
        Me.tsmiSiteSchedulesText.Size = New System.Drawing.Size(172, 22)
        Me.tsmiSiteSchedulesText.Text = "To &Text Files..."
        Me.tsmiSiteSchedulesText.ToolTipText = "Export selected Site Schedules to Text Files"
        '
        'tsmiSiteSchedulesCal
        '
        Me.tsmiSiteSchedulesCal.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiSiteSchedulesCal.Name = "tsmiSiteSchedulesCal"
        Me.tsmiSiteSchedulesCal.Size = New System.Drawing.Size(172, 22)
        Me.tsmiSiteSchedulesCal.Text = "To &Calendar Files..."
        Me.tsmiSiteSchedulesCal.ToolTipText = "Export selected Site Schedules to Calendar jpg Files"
        '
        'tsmiRefs
        '
        Me.tsmiRefs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRefsExcel, Me.tsmiRefsText})
        Me.tsmiRefs.Image = My.Resources.Resources.Employee
        Me.tsmiRefs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiRefs.Name = "tsmiRefs"
        Me.tsmiRefs.Size = New System.Drawing.Size(233, 22)
        Me.tsmiRefs.Text = "&Employees"
        '
        'tsmiRefsExcel
        '
        Me.tsmiRefsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiRefsExcel.Name = "tsmiRefsExcel"
        Me.tsmiRefsExcel.Size = New System.Drawing.Size(141, 22)
        Me.tsmiRefsExcel.Text = "To &Excel..."
        Me.tsmiRefsExcel.ToolTipText = "Export Employee List to Excel"
        '
        'tsmiRefsText
        '
        Me.tsmiRefsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiRefsText.Name = "tsmiRefsText"
        Me.tsmiRefsText.Size = New System.Drawing.Size(141, 22)
        Me.tsmiRefsText.Text = "To &Text File..."
        Me.tsmiRefsText.ToolTipText = "Export Employee List to Text File"
        '
        'tsmiExportTeams
        '
        Me.tsmiExportTeams.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiExportTeamsExcel, Me.tsmiExportTeamsText})
        Me.tsmiExportTeams.Image = My.Resources.Resources.userAccounts
        Me.tsmiExportTeams.Name = "tsmiExportTeams"
        Me.tsmiExportTeams.Size = New System.Drawing.Size(233, 22)
        Me.tsmiExportTeams.Text = "Employee &Teams"
        '
        'tsmiExportTeamsExcel
        '
        Me.tsmiExportTeamsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiExportTeamsExcel.Name = "tsmiExportTeamsExcel"
        Me.tsmiExportTeamsExcel.Size = New System.Drawing.Size(146, 22)
        Me.tsmiExportTeamsExcel.Text = "To Excel..."
        '
        'tsmiExportTeamsText
        '
        Me.tsmiExportTeamsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiExportTeamsText.Name = "tsmiExportTeamsText"
        Me.tsmiExportTeamsText.Size = New System.Drawing.Size(146, 22)
        Me.tsmiExportTeamsText.Text = "To Text Files..."
        '
        'txmiExportTmems
        '
        Me.txmiExportTmems.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txmiExportTmemsExcel, Me.txmiExportTmemsText})
        Me.txmiExportTmems.Image = My.Resources.Resources.HtmlBalanceBracesHS
        Me.txmiExportTmems.Name = "txmiExportTmems"
        Me.txmiExportTmems.Size = New System.Drawing.Size(233, 22)
        Me.txmiExportTmems.Text = "Employee Team &Memberships"
        '
        'txmiExportTmemsExcel
        '
        Me.txmiExportTmemsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.txmiExportTmemsExcel.Name = "txmiExportTmemsExcel"
        Me.txmiExportTmemsExcel.Size = New System.Drawing.Size(146, 22)
        Me.txmiExportTmemsExcel.Text = "To Excel..."
        '
        'txmiExportTmemsText
        '
        Me.txmiExportTmemsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.txmiExportTmemsText.Name = "txmiExportTmemsText"
        Me.txmiExportTmemsText.Size = New System.Drawing.Size(146, 22)
        Me.txmiExportTmemsText.Text = "To Text Files..."
        '
        'tsmiCustomers
        '
        Me.tsmiCustomers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCustomersExcel, Me.tsmiCustomersText})
        Me.tsmiCustomers.Image = My.Resources.Resources.user
        Me.tsmiCustomers.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiCustomers.Name = "tsmiCustomers"
        Me.tsmiCustomers.Size = New System.Drawing.Size(233, 22)
        Me.tsmiCustomers.Text = "&Customers"
        '
        'tsmiCustomersExcel
        '
        Me.tsmiCustomersExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiCustomersExcel.Name = "tsmiCustomersExcel"
        Me.tsmiCustomersExcel.Size = New System.Drawing.Size(141, 22)
        Me.tsmiCustomersExcel.Text = "To &Excel..."
        Me.tsmiCustomersExcel.ToolTipText = "Export Customer List to Excel"
        '
        'tsmiCustomersText
        '
        Me.tsmiCustomersText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiCustomersText.Name = "tsmiCustomersText"
        Me.tsmiCustomersText.Size = New System.Drawing.Size(141, 22)
        Me.tsmiCustomersText.Text = "To &Text File..."
        Me.tsmiCustomersText.ToolTipText = "Export Customer List to Text File"
        '
        'tsmiSites
        '
        Me.tsmiSites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSitesExcel, Me.tsmiSitesText})
        Me.tsmiSites.Image = My.Resources.Resources.Web
        Me.tsmiSites.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiSites.Name = "tsmiSites"
        Me.tsmiSites.Size = New System.Drawing.Size(233, 22)
        Me.tsmiSites.Text = "Customer &Sites"
        '
        'tsmiSitesExcel
        '
        Me.tsmiSitesExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiSitesExcel.Name = "tsmiSitesExcel"
        Me.tsmiSitesExcel.Size = New System.Drawing.Size(141, 22)
        Me.tsmiSitesExcel.Text = "To &Excel..."
        Me.tsmiSitesExcel.ToolTipText = "Export Site List to Excel"
        '
        'tsmiSitesText
        '
        Me.tsmiSitesText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiSitesText.Name = "tsmiSitesText"
        Me.tsmiSitesText.Size = New System.Drawing.Size(141, 22)
        Me.tsmiSitesText.Text = "To &Text File..."
        Me.tsmiSitesText.ToolTipText = "Export Site List to Text File"
        '
        'tsmiJobs
        '
        Me.tsmiJobs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiJobsExcel, Me.tsmiJobsText})
        Me.tsmiJobs.Image = My.Resources.Resources.TaskHS
        Me.tsmiJobs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiJobs.Name = "tsmiJobs"
        Me.tsmiJobs.Size = New System.Drawing.Size(233, 22)
        Me.tsmiJobs.Text = "&Jobs"
        '
        'tsmiJobsExcel
        '
        Me.tsmiJobsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiJobsExcel.Name = "tsmiJobsExcel"
        Me.tsmiJobsExcel.Size = New System.Drawing.Size(141, 22)
        Me.tsmiJobsExcel.Text = "To &Excel..."
        Me.tsmiJobsExcel.ToolTipText = "Export Job List to Excel"
        '
        'tsmiJobsText
        '
        Me.tsmiJobsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiJobsText.Name = "tsmiJobsText"
        Me.tsmiJobsText.Size = New System.Drawing.Size(141, 22)
        Me.tsmiJobsText.Text = "To &Text File..."
        Me.tsmiJobsText.ToolTipText = "Export Job List to Text File"
        '
        'tsmiAssignments
        '
        Me.tsmiAssignments.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAssignmentsExcel, Me.tsmiAssignmentsText})
        Me.tsmiAssignments.Image = My.Resources.Resources.FontDialogHS
        Me.tsmiAssignments.Name = "tsmiAssignments"
        Me.tsmiAssignments.Size = New System.Drawing.Size(233, 22)
        Me.tsmiAssignments.Text = "Job &Assignments"
        '
        'tsmiAssignmentsExcel
        '
        Me.tsmiAssignmentsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiAssignmentsExcel.Name = "tsmiAssignmentsExcel"
        Me.tsmiAssignmentsExcel.Size = New System.Drawing.Size(141, 22)
        Me.tsmiAssignmentsExcel.Text = "To Excel..."
        Me.tsmiAssignmentsExcel.ToolTipText = "Export Assignment List to Excel"
        '
        'tsmiAssignmentsText
        '
        Me.tsmiAssignmentsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiAssignmentsText.Name = "tsmiAssignmentsText"
        Me.tsmiAssignmentsText.Size = New System.Drawing.Size(141, 22)
        Me.tsmiAssignmentsText.Text = "To Text File..."
        Me.tsmiAssignmentsText.ToolTipText = "Export Assignment List to Text"
        '
        'tsmiEmail
        '
        Me.tsmiEmail.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEmailRefs, Me.tsmiEmailSites, Me.tsmiSSSS})
        Me.tsmiEmail.Image = My.Resources.Resources.NewMessageHS
        Me.tsmiEmail.Name = "tsmiEmail"
        Me.tsmiEmail.Size = New System.Drawing.Size(151, 22)
        Me.tsmiEmail.Text = "Email"
        '
        'tsmiEmailRefs
        '
        Me.tsmiEmailRefs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEmailRefsExcel, Me.tsmiEmailRefsText, Me.tsmiEmailEmpsCal, Me.tsmiEmailRefsInternetPasswords, Me.CheckAndSendReminderEmailsToolStripMenuItem})
        Me.tsmiEmailRefs.Image = My.Resources.Resources.Employee
        Me.tsmiEmailRefs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiEmailRefs.Name = "tsmiEmailRefs"
        Me.tsmiEmailRefs.Size = New System.Drawing.Size(187, 22)
        Me.tsmiEmailRefs.Text = "To &Employees"
        '
        'tsmiEmailRefsExcel
        '
        Me.tsmiEmailRefsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiEmailRefsExcel.Name = "tsmiEmailRefsExcel"
        Me.tsmiEmailRefsExcel.Size = New System.Drawing.Size(250, 22)
        Me.tsmiEmailRefsExcel.Text = "&Excel Schedule Files..."
        Me.tsmiEmailRefsExcel.ToolTipText = "Email each selected Employee their own Excel Schedule"
        '
        'tsmiEmailRefsText
        '
        Me.tsmiEmailRefsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiEmailRefsText.Name = "tsmiEmailRefsText"
        Me.tsmiEmailRefsText.Size = New System.Drawing.Size(250, 22)
        Me.tsmiEmailRefsText.Text = "&Text Schedule Files..."
        Me.tsmiEmailRefsText.ToolTipText = "Email each selected Employee their own Text Schedule"
        '
        'tsmiEmailEmpsCal
        '
        Me.tsmiEmailEmpsCal.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiEmailEmpsCal.Name = "tsmiEmailEmpsCal"
        Me.tsmiEmailEmpsCal.Size = New System.Drawing.Size(250, 22)
        Me.tsmiEmailEmpsCal.Text = "&Calendar Schedule Files..."
        Me.tsmiEmailEmpsCal.ToolTipText = "Email each selected Employee their own Calendar Schedule"
        '
        'tsmiEmailRefsInternetPasswords
        '
        Me.tsmiEmailRefsInternetPasswords.Image = CType(resources.GetObject("tsmiEmailRefsInternetPasswords.Image"), System.Drawing.Image)
        Me.tsmiEmailRefsInternetPasswords.Name = "tsmiEmailRefsInternetPasswords"
        Me.tsmiEmailRefsInternetPasswords.Size = New System.Drawing.Size(250, 22)
        Me.tsmiEmailRefsInternetPasswords.Text = "Internet Passwords..."
        Me.tsmiEmailRefsInternetPasswords.ToolTipText = "Email each selected Employee their own Internet Password"
        '
        'CheckAndSendReminderEmailsToolStripMenuItem
        '
        Me.CheckAndSendReminderEmailsToolStripMenuItem.Image = My.Resources.Resources.BackgroundSoundHS
        Me.CheckAndSendReminderEmailsToolStripMenuItem.Name = "CheckAndSendReminderEmailsToolStripMenuItem"
        Me.CheckAndSendReminderEmailsToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.CheckAndSendReminderEmailsToolStripMenuItem.Text = "Check and Send Reminder Emails"
        '
        'tsmiEmailSites
        '
        Me.tsmiEmailSites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEmailSitesExcel, Me.tsmiEmailSitesText, Me.tsmiEmailSitesCal})
        Me.tsmiEmailSites.Image = My.Resources.Resources.Web
        Me.tsmiEmailSites.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiEmailSites.Name = "tsmiEmailSites"
        Me.tsmiEmailSites.Size = New System.Drawing.Size(187, 22)
        Me.tsmiEmailSites.Text = "To &SiteContactes"
        '
        'tsmiEmailSitesExcel
        '
        Me.tsmiEmailSitesExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiEmailSitesExcel.Name = "tsmiEmailSitesExcel"
        Me.tsmiEmailSitesExcel.Size = New System.Drawing.Size(207, 22)
        Me.tsmiEmailSitesExcel.Text = "&Excel Schedule Files..."
        Me.tsmiEmailSitesExcel.ToolTipText = "Email each selected SiteContact their own Excel Schedule"
        '
        'tsmiEmailSitesText
        '
        Me.tsmiEmailSitesText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiEmailSitesText.Name = "tsmiEmailSitesText"
        Me.tsmiEmailSitesText.Size = New System.Drawing.Size(207, 22)
        Me.tsmiEmailSitesText.Text = "&Text Schedule Files..."
        Me.tsmiEmailSitesText.ToolTipText = "Email each selected SiteContact their own Text Schedule"
        '
        'tsmiEmailSitesCal
        '
        Me.tsmiEmailSitesCal.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiEmailSitesCal.Name = "tsmiEmailSitesCal"
        Me.tsmiEmailSitesCal.Size = New System.Drawing.Size(207, 22)
        Me.tsmiEmailSitesCal.Text = "&Calendar Schedule Files..."
        Me.tsmiEmailSitesCal.ToolTipText = "Email each selected Site Contact their own Calendar Schedule"
        '
        'tsmiVELLENIX
        '
        Me.tsmiSSSS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCurrentDatabase})
        Me.tsmiSSSS.Image = My.Resources.Resources.Sailboat16only
        Me.tsmiSSSS.Name = "tsmiSSSS"
        Me.tsmiSSSS.Size = New System.Drawing.Size(187, 22)
        Me.tsmiSSSS.Text = "To BraveLio"
        '
        'tsmiCurrentDatabase
        '
        Me.tsmiCurrentDatabase.Image = My.Resources.Resources.tsmiCreateNewDB1
        Me.tsmiCurrentDatabase.Name = "tsmiCurrentDatabase"
        Me.tsmiCurrentDatabase.Size = New System.Drawing.Size(262, 22)
        Me.tsmiCurrentDatabase.Text = "Current Database for Web Posting..."
        Me.tsmiCurrentDatabase.ToolTipText = "Email a copy of current database to BraveLio"
        '
        'tsmiPrint
        '
        Me.tsmiPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPrintRefs, Me.tsmiPrintSites})
        Me.tsmiPrint.Image = My.Resources.Resources.Print
        Me.tsmiPrint.Name = "tsmiPrint"
        Me.tsmiPrint.Size = New System.Drawing.Size(151, 22)
        Me.tsmiPrint.Text = "Print"
        '
        'tsmiPrintRefs
        '
        Me.tsmiPrintRefs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPrintRefsExcel, Me.tsmiPrintRefsText, Me.tsmiPrintEmpsCal})
        Me.tsmiPrintRefs.Image = My.Resources.Resources.Employee
        Me.tsmiPrintRefs.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiPrintRefs.Name = "tsmiPrintRefs"
        Me.tsmiPrintRefs.Size = New System.Drawing.Size(177, 22)
        Me.tsmiPrintRefs.Text = "Employee Schedule"
        '
        'tsmiPrintRefsExcel
        '
        Me.tsmiPrintRefsExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiPrintRefsExcel.Name = "tsmiPrintRefsExcel"
        Me.tsmiPrintRefsExcel.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintRefsExcel.Text = "Excel Files..."
        Me.tsmiPrintRefsExcel.ToolTipText = "Print selected Existing Employee Schedule Excel Files"
        '
        'tsmiPrintRefsText
        '
        Me.tsmiPrintRefsText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiPrintRefsText.Name = "tsmiPrintRefsText"
        Me.tsmiPrintRefsText.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintRefsText.Text = "Text Files..."
        Me.tsmiPrintRefsText.ToolTipText = "Print selected Existing Employee Schedule Text Files"
        '
        'tsmiPrintEmpsCal
        '
        Me.tsmiPrintEmpsCal.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiPrintEmpsCal.Name = "tsmiPrintEmpsCal"
        Me.tsmiPrintEmpsCal.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintEmpsCal.Text = "Calendar Files..."
        Me.tsmiPrintEmpsCal.ToolTipText = "Print selected Existing Employee Schedule Calendar Files"
        '
        'tsmiPrintSites
        '
        Me.tsmiPrintSites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPrintSiteExcel, Me.tsmiPrintSiteText, Me.tsmiPrintSiteCal})
        Me.tsmiPrintSites.Image = My.Resources.Resources.Web
        Me.tsmiPrintSites.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiPrintSites.Name = "tsmiPrintSites"
        Me.tsmiPrintSites.Size = New System.Drawing.Size(177, 22)
        Me.tsmiPrintSites.Text = "Site Schedule"
        '
        'tsmiPrintSiteExcel
        '
        Me.tsmiPrintSiteExcel.Image = My.Resources.Resources.tsmiExcel_Image
        Me.tsmiPrintSiteExcel.Name = "tsmiPrintSiteExcel"
        Me.tsmiPrintSiteExcel.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintSiteExcel.Text = "Excel Files..."
        Me.tsmiPrintSiteExcel.ToolTipText = "Print Existing Site Schedule Excel Files"
        '
        'tsmiPrintSiteText
        '
        Me.tsmiPrintSiteText.Image = My.Resources.Resources.ShowRulelinesHS
        Me.tsmiPrintSiteText.Name = "tsmiPrintSiteText"
        Me.tsmiPrintSiteText.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintSiteText.Text = "Text Files..."
        Me.tsmiPrintSiteText.ToolTipText = "Print Existing Site Schedule Text Files"
        '
        'tsmiPrintSiteCal
        '
        Me.tsmiPrintSiteCal.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiPrintSiteCal.Name = "tsmiPrintSiteCal"
        Me.tsmiPrintSiteCal.Size = New System.Drawing.Size(156, 22)
        Me.tsmiPrintSiteCal.Text = "Calendar Files..."
        Me.tsmiPrintSiteCal.ToolTipText = "Print Existing Site Schedule Calendar Files"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(148, 6)
        '
        'tsmiPrinterSetup
        '
        Me.tsmiPrinterSetup.Image = CType(resources.GetObject("tsmiPrinterSetup.Image"), System.Drawing.Image)
        Me.tsmiPrinterSetup.Name = "tsmiPrinterSetup"
        Me.tsmiPrinterSetup.Size = New System.Drawing.Size(151, 22)
        Me.tsmiPrinterSetup.Text = "&Printer Setup..."
        Me.tsmiPrinterSetup.ToolTipText = "Set Options for Printer"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(148, 6)
        '
        'tsmiView
        '
        Me.tsmiView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiToolBar, Me.tsmiStatusBar, Me.tsmiViewAllList, Me.tsmiViewRefForm, Me.tsmiViewTeamForm, Me.tsmiViewTmems, Me.tsmiViewCustomers, Me.tsmiViewSites, Me.tsmiViewJobs, Me.tsmiViewAssignments, Me.tsmiCalendar})
        Me.tsmiView.Name = "tsmiView"
        Me.tsmiView.Size = New System.Drawing.Size(44, 20)
        Me.tsmiView.Text = "&View"
        Me.tsmiView.ToolTipText = "View Options"
        '
        'tsmiToolBar
        '
        Me.tsmiToolBar.Checked = True
        Me.tsmiToolBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiToolBar.Image = CType(resources.GetObject("tsmiToolBar.Image"), System.Drawing.Image)
        Me.tsmiToolBar.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiToolBar.Name = "tsmiToolBar"
        Me.tsmiToolBar.Size = New System.Drawing.Size(268, 22)
        Me.tsmiToolBar.Text = "&Tool Bar"
        Me.tsmiToolBar.ToolTipText = "Toggle Tool Bar Display"
        '
        'tsmiStatusBar
        '
        Me.tsmiStatusBar.Checked = True
        Me.tsmiStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiStatusBar.Image = CType(resources.GetObject("tsmiStatusBar.Image"), System.Drawing.Image)
        Me.tsmiStatusBar.Name = "tsmiStatusBar"
        Me.tsmiStatusBar.Size = New System.Drawing.Size(268, 22)
        Me.tsmiStatusBar.Text = "&Status Bar"
        Me.tsmiStatusBar.ToolTipText = "Toggle Status Bar Display"
        '
        'tsmiViewAllList
        '
        Me.tsmiViewAllList.Image = My.Resources.Resources.FullScreenHS
        Me.tsmiViewAllList.Name = "tsmiViewAllList"
        Me.tsmiViewAllList.Size = New System.Drawing.Size(268, 22)
        Me.tsmiViewAllList.Text = "&All List Form"
        Me.tsmiViewAllList.ToolTipText = "Display All List Form"
        '
        'tsmiViewRefForm
        '
        Me.tsmiViewRefForm.Image = My.Resources.Resources.Employee
        Me.tsmiViewRefForm.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiViewRefForm.Name = "tsmiViewRefForm"
        Me.tsmiViewRefForm.Size = New System.Drawing.Size(268, 22)
        Me.tsmiViewRefForm.Text = "&Employees Form..."
        Me.tsmiViewRefForm.ToolTipText = "Display Employees Form"
        '
        'tsmiViewTeamForm
        '
        Me.tsmiViewTeamForm.Image = My.Resources.Resources.userAccounts
        Me.tsmiViewTeamForm.Name = "tsmiViewTeamForm"
        Me.tsmiViewTeamForm.Size = New System.Drawing.Size(268, 22)
        Me.tsmiViewTeamForm.Text = "Employee &Teams Form..."
        '
        'tsmiViewTmems
        '
        Me.tsmiViewTmems.Image = My.Resources.Resources.HtmlBalanceBracesHS
        Me.tsmiViewTmems.Name = "tsmiViewTmems"
        Me.tsmiViewTmems.Size = New System.Drawing.Size(268, 22)
        Me.tsmiViewTmems.Text = "Employee Team &Membership Form..."
        '
        'tsmiViewCustomers
        '
        Me.tsmiViewCustomers.Image = My.Resources.Resources.user
        Me.tsmiViewCustomers.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiViewCustomers.Name = "tsmiViewCustomers"
        Me.tsmiViewCustomers.Size = New System.Drawing.Size(268, 22)
        Me.tsmiViewCustomers.Text = "&Customers Form..."
        Me.tsmiViewCustomers.ToolTipText = "Display Customers Form"
        '
        'tsmiViewSites
        '
        Me.tsmiViewSites.Image = My.Resources.Resources.Web
        Me.tsmiViewSites.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiViewSites.Name = "tsmiViewSites"
        Me.tsmiViewSites.Size = New System.Drawing.Size(268, 22)
        Me.tsmiViewSites.Text = "Customer &Sites Form..."
        Me.tsmiViewSites.ToolTipText = "Display Sites Form"
        '
        'tsmiViewJobs
        '
        Me.tsmiViewJobs.Image = CType(resources.GetObject("tsmiViewJobs.Image"), System.Drawing.Image)
        Me.tsmiViewJobs.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.tsmiViewJobs.Name = "tsmiViewJobs"
        Me.tsmiViewJobs.Size = New System.Drawing.Size(268, 22)
        Me.tsmiViewJobs.Text = "&Jobs Form..."
        Me.tsmiViewJobs.ToolTipText = "Display Jobs Form"
        '
        'tsmiViewAssignments
        '
        Me.tsmiViewAssignments.Image = My.Resources.Resources.FontDialogHS
        Me.tsmiViewAssignments.Name = "tsmiViewAssignments"
        Me.tsmiViewAssignments.Size = New System.Drawing.Size(268, 22)
        Me.tsmiViewAssignments.Text = "Job &Assignments Form..."
        '
        'tsmiCalendar
        '
        Me.tsmiCalendar.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.tsmiCalendar.Name = "tsmiCalendar"
        Me.tsmiCalendar.Size = New System.Drawing.Size(268, 22)
        Me.tsmiCalendar.Text = "&Calendar"
        Me.tsmiCalendar.ToolTipText = "Display Calendar Form"
        '
        'tsmiTools
        '
        Me.tsmiTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCreateSites, Me.tsmiCreateJobs, Me.tsmiJobDates, Me.tsmiSetAssignments, Me.SetWebAnnouncementsToolStripMenuItem, Me.tsmiGroupEmail})
        Me.tsmiTools.Name = "tsmiTools"
        Me.tsmiTools.Size = New System.Drawing.Size(47, 20)
        Me.tsmiTools.Text = "&Tools"
        '
        'tsmiCreateSites
        '
        Me.tsmiCreateSites.Image = My.Resources.Resources.Web
        Me.tsmiCreateSites.ImageTransparentColor = System.Drawing.Color.White
        Me.tsmiCreateSites.Name = "tsmiCreateSites"
        Me.tsmiCreateSites.Size = New System.Drawing.Size(208, 22)
        Me.tsmiCreateSites.Text = "Create &Sites..."
        Me.tsmiCreateSites.ToolTipText = "Create Sites for existing Customers"
        '
        'tsmiCreateJobs
        '
        Me.tsmiCreateJobs.Image = My.Resources.Resources.TaskHS
        Me.tsmiCreateJobs.Name = "tsmiCreateJobs"
        Me.tsmiCreateJobs.Size = New System.Drawing.Size(208, 22)
        Me.tsmiCreateJobs.Text = "Create &Jobs..."
        Me.tsmiCreateJobs.ToolTipText = "Create Jobs for selected Sites"
        '
        'tsmiJobDates
        '
        Me.tsmiJobDates.Image = My.Resources.Resources.clock16
        Me.tsmiJobDates.Name = "tsmiJobDates"
        Me.tsmiJobDates.Size = New System.Drawing.Size(208, 22)
        Me.tsmiJobDates.Text = "Job Dates"
        Me.tsmiJobDates.ToolTipText = "Change All Job Date/Times or Delete Past Jobs"
        '
        'tsmiSetAssignments
        '
        Me.tsmiSetAssignments.Image = My.Resources.Resources.FontDialogHS
        Me.tsmiSetAssignments.Name = "tsmiSetAssignments"
        Me.tsmiSetAssignments.Size = New System.Drawing.Size(208, 22)
        Me.tsmiSetAssignments.Text = "Set &Assignments..."
        Me.tsmiSetAssignments.ToolTipText = "Set/Change Employee Assignments to Jobs"
        '
        'SetWebAnnouncementsToolStripMenuItem
        '
        Me.SetWebAnnouncementsToolStripMenuItem.Image = My.Resources.Resources.BackgroundSoundHS
        Me.SetWebAnnouncementsToolStripMenuItem.Name = "SetWebAnnouncementsToolStripMenuItem"
        Me.SetWebAnnouncementsToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.SetWebAnnouncementsToolStripMenuItem.Text = "Set Web Announcements"
        Me.SetWebAnnouncementsToolStripMenuItem.ToolTipText = "Set Announcments that dispay in Work Scheduler Web Version"
        '
        'tsmiGroupEmail
        '
        Me.tsmiGroupEmail.Image = My.Resources.Resources.EnvelopeHS
        Me.tsmiGroupEmail.Name = "tsmiGroupEmail"
        Me.tsmiGroupEmail.Size = New System.Drawing.Size(208, 22)
        Me.tsmiGroupEmail.Text = "Group Email..."
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHelpContents, Me.tsmiHelpIndex, Me.SearchToolStripMenuItem, Me.toolStripSeparator10, Me.AboutToolStripMenuItem, Me.ToolStripMenuItem2, Me.WorkSchedulerWebPageToolStripMenuItem, Me.WorkSchedulerOnlineViewerToolStripMenuItem, Me.ContactBraveLioToolStripMenuItem})
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(44, 20)
        Me.tsmiHelp.Text = "&Help"
        '
        'tsmiHelpContents
        '
        Me.tsmiHelpContents.Image = My.Resources.Resources.Help
        Me.tsmiHelpContents.Name = "tsmiHelpContents"
        Me.tsmiHelpContents.Size = New System.Drawing.Size(248, 22)
        Me.tsmiHelpContents.Text = "&Contents"
        Me.tsmiHelpContents.ToolTipText = "Help Manual Contents"
        '
        'tsmiHelpIndex
        '
        Me.tsmiHelpIndex.Image = My.Resources.Resources.Book_openHS
        Me.tsmiHelpIndex.Name = "tsmiHelpIndex"
        Me.tsmiHelpIndex.Size = New System.Drawing.Size(248, 22)
        Me.tsmiHelpIndex.Text = "&Index"
        Me.tsmiHelpIndex.ToolTipText = "Help Manual Index"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        Me.SearchToolStripMenuItem.Visible = False
        '
        'toolStripSeparator10
        '
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        Me.toolStripSeparator10.Size = New System.Drawing.Size(245, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.Web_GlobalAppClass
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.AboutToolStripMenuItem.Text = "&About Work Scheduler ..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(245, 6)
        '
        'WorkSchedulerWebPageToolStripMenuItem
        '
        Me.WorkSchedulerWebPageToolStripMenuItem.Image = CType(resources.GetObject("WorkSchedulerWebPageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WorkSchedulerWebPageToolStripMenuItem.Name = "WorkSchedulerWebPageToolStripMenuItem"
        Me.WorkSchedulerWebPageToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.WorkSchedulerWebPageToolStripMenuItem.Text = "Work Scheduler Web Page"
        Me.WorkSchedulerWebPageToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'WorkSchedulerOnlineViewerToolStripMenuItem
        '
        Me.WorkSchedulerOnlineViewerToolStripMenuItem.Image = CType(resources.GetObject("WorkSchedulerOnlineViewerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WorkSchedulerOnlineViewerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.WorkSchedulerOnlineViewerToolStripMenuItem.Name = "WorkSchedulerOnlineViewerToolStripMenuItem"
        Me.WorkSchedulerOnlineViewerToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.WorkSchedulerOnlineViewerToolStripMenuItem.Text = "Work Scheduler Web Application"
        Me.WorkSchedulerOnlineViewerToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'ContactBraveLioToolStripMenuItem
        '
        Me.ContactBraveLioToolStripMenuItem.Image = My.Resources.Resources.Sailboat16only
        Me.ContactBraveLioToolStripMenuItem.Name = "ContactBraveLioToolStripMenuItem"
        Me.ContactBraveLioToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.ContactBraveLioToolStripMenuItem.Text = "&Contact BraveLio"
        Me.ContactBraveLioToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'TmrReminderEmail
        '
        Me.TmrReminderEmail.Interval = 10000
        '
        'tsmiQuickAdd
        '
        Me.tsmiQuickAdd.Image = CType(resources.GetObject("tsmiQuickAdd.Image"), System.Drawing.Image)
        Me.tsmiQuickAdd.Name = "tsmiQuickAdd"
        Me.tsmiQuickAdd.Size = New System.Drawing.Size(260, 22)
        Me.tsmiQuickAdd.Text = "Quick Add..."
        '
        'formMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(673, 99)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.stbMain)
        Me.HP.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "formMain"
        Me.HP.SetShowHelp(Me, True)
        Me.Text = "Work Scheduler "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pnlDBName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
