<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formCalendar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formCalendar))
        Me.TS = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbEmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbView = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirstMonth = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreviousMonth = New System.Windows.Forms.ToolStripButton()
        Me.tsbNextMonth = New System.Windows.Forms.ToolStripButton()
        Me.tsbLastMonth = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmiFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPrinterSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefSchedulerWebPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefSchedulerOnlineViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactBraveLioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpSelAsss = New System.Windows.Forms.GroupBox()
        Me.rbJobs = New System.Windows.Forms.RadioButton()
        Me.rbAssignments = New System.Windows.Forms.RadioButton()
        Me.btnPrevTeam = New System.Windows.Forms.Button()
        Me.btnNextTeam = New System.Windows.Forms.Button()
        Me.btnPrevRef = New System.Windows.Forms.Button()
        Me.btnNextRef = New System.Windows.Forms.Button()
        Me.lblGamesGridTitle = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbSiteAsss = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbRefAsss = New System.Windows.Forms.ComboBox()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.WebBrowser = New System.Windows.Forms.WebBrowser()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TS.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.grpSelAsss.SuspendLayout()
        Me.SuspendLayout()
        '
        'TS
        '
        Me.TS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbEmail, Me.tsbPrint, Me.tsbView, Me.ToolStripSeparator4, Me.tsbFirstMonth, Me.tsbPreviousMonth, Me.tsbNextMonth, Me.tsbLastMonth, Me.ToolStripSeparator1, Me.tsbHelp})
        Me.TS.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.TS.Location = New System.Drawing.Point(0, 24)
        Me.TS.Name = "TS"
        Me.TS.Size = New System.Drawing.Size(1317, 38)
        Me.TS.TabIndex = 59
        Me.TS.Text = "ToolStrip1"
        '
        'tsbSave
        '
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(44, 35)
        Me.tsbSave.Text = "&Export"
        Me.tsbSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbSave.ToolTipText = "Save Current Month Image as .jpg file"
        '
        'tsbEmail
        '
        Me.tsbEmail.Image = CType(resources.GetObject("tsbEmail.Image"), System.Drawing.Image)
        Me.tsbEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEmail.Name = "tsbEmail"
        Me.tsbEmail.Size = New System.Drawing.Size(40, 35)
        Me.tsbEmail.Text = "&Email"
        Me.tsbEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbEmail.ToolTipText = "Email Current Month Image to Ref (or Coach if Team only selected)"
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(36, 35)
        Me.tsbPrint.Text = "&Print"
        Me.tsbPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbPrint.ToolTipText = "Print Current Month Image"
        '
        'tsbView
        '
        Me.tsbView.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.tsbView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbView.Name = "tsbView"
        Me.tsbView.Size = New System.Drawing.Size(36, 35)
        Me.tsbView.Text = "View"
        Me.tsbView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbView.ToolTipText = "View in Internet Browser"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 38)
        '
        'tsbFirstMonth
        '
        Me.tsbFirstMonth.Image = CType(resources.GetObject("tsbFirstMonth.Image"), System.Drawing.Image)
        Me.tsbFirstMonth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFirstMonth.Name = "tsbFirstMonth"
        Me.tsbFirstMonth.Size = New System.Drawing.Size(33, 35)
        Me.tsbFirstMonth.Text = "First"
        Me.tsbFirstMonth.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbFirstMonth.ToolTipText = "First Month"
        '
        'tsbPreviousMonth
        '
        Me.tsbPreviousMonth.Image = CType(resources.GetObject("tsbPreviousMonth.Image"), System.Drawing.Image)
        Me.tsbPreviousMonth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPreviousMonth.Name = "tsbPreviousMonth"
        Me.tsbPreviousMonth.Size = New System.Drawing.Size(73, 35)
        Me.tsbPreviousMonth.Text = "Prev Month"
        Me.tsbPreviousMonth.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbPreviousMonth.ToolTipText = "Previous Month"
        '
        'tsbNextMonth
        '
        Me.tsbNextMonth.Image = CType(resources.GetObject("tsbNextMonth.Image"), System.Drawing.Image)
        Me.tsbNextMonth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNextMonth.Name = "tsbNextMonth"
        Me.tsbNextMonth.Size = New System.Drawing.Size(74, 35)
        Me.tsbNextMonth.Text = "Next Month"
        Me.tsbNextMonth.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbNextMonth.ToolTipText = "Next Month"
        '
        'tsbLastMonth
        '
        Me.tsbLastMonth.Image = CType(resources.GetObject("tsbLastMonth.Image"), System.Drawing.Image)
        Me.tsbLastMonth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLastMonth.Name = "tsbLastMonth"
        Me.tsbLastMonth.Size = New System.Drawing.Size(32, 35)
        Me.tsbLastMonth.Text = "Last"
        Me.tsbLastMonth.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbLastMonth.ToolTipText = "Last Month"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'tsbHelp
        '
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(36, 35)
        Me.tsbHelp.Text = "He&lp"
        Me.tsbHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbHelp.ToolTipText = "Show Work Sheduler Help"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFiles, Me.tsmiHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1317, 24)
        Me.MenuStrip1.TabIndex = 60
        Me.MenuStrip1.Text = "MenuStrip1"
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
        Me.tsmiExport.Image = CType(resources.GetObject("tsmiExport.Image"), System.Drawing.Image)
        Me.tsmiExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiExport.Name = "tsmiExport"
        Me.tsmiExport.Size = New System.Drawing.Size(151, 22)
        Me.tsmiExport.Text = "&Export"
        Me.tsmiExport.ToolTipText = "Save all Month Images as .jpg files for Current Ref or Team"
        '
        'tsmiEmail
        '
        Me.tsmiEmail.Image = My.Resources.Resources.NewMessageHS
        Me.tsmiEmail.Name = "tsmiEmail"
        Me.tsmiEmail.Size = New System.Drawing.Size(151, 22)
        Me.tsmiEmail.Text = "Email"
        Me.tsmiEmail.ToolTipText = "Email All Month Images to Ref (or Coach if Team only selected)"
        '
        'tsmiPrint
        '
        Me.tsmiPrint.Image = My.Resources.Resources.Print
        Me.tsmiPrint.Name = "tsmiPrint"
        Me.tsmiPrint.Size = New System.Drawing.Size(151, 22)
        Me.tsmiPrint.Text = "Print"
        Me.tsmiPrint.ToolTipText = "Print All Month Images for Current Ref or Team"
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
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHelpContents, Me.tsmiHelpIndex, Me.SearchToolStripMenuItem, Me.toolStripSeparator10, Me.AboutToolStripMenuItem, Me.ToolStripMenuItem2, Me.RefSchedulerWebPageToolStripMenuItem, Me.RefSchedulerOnlineViewerToolStripMenuItem, Me.ContactBraveLioToolStripMenuItem})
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
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.CLOCK02
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.AboutToolStripMenuItem.Text = "&About Work Scheduler..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(245, 6)
        '
        'RefSchedulerWebPageToolStripMenuItem
        '
        Me.RefSchedulerWebPageToolStripMenuItem.Image = CType(resources.GetObject("RefSchedulerWebPageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RefSchedulerWebPageToolStripMenuItem.Name = "RefSchedulerWebPageToolStripMenuItem"
        Me.RefSchedulerWebPageToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.RefSchedulerWebPageToolStripMenuItem.Text = "Work Scheduler Web Page"
        Me.RefSchedulerWebPageToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'RefSchedulerOnlineViewerToolStripMenuItem
        '
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Image = CType(resources.GetObject("RefSchedulerOnlineViewerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RefSchedulerOnlineViewerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Name = "RefSchedulerOnlineViewerToolStripMenuItem"
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Text = "Work Scheduler Web Application"
        Me.RefSchedulerOnlineViewerToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'ContactBraveLioToolStripMenuItem
        '
        Me.ContactBraveLioToolStripMenuItem.Image = My.Resources.Resources.Sailboat16only
        Me.ContactBraveLioToolStripMenuItem.Name = "ContactBraveLioToolStripMenuItem"
        Me.ContactBraveLioToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.ContactBraveLioToolStripMenuItem.Text = "&Contact BraveLio"
        Me.ContactBraveLioToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'grpSelAsss
        '
        Me.grpSelAsss.AutoSize = True
        Me.grpSelAsss.BackColor = System.Drawing.SystemColors.Control
        Me.grpSelAsss.Controls.Add(Me.rbJobs)
        Me.grpSelAsss.Controls.Add(Me.rbAssignments)
        Me.grpSelAsss.Controls.Add(Me.btnPrevTeam)
        Me.grpSelAsss.Controls.Add(Me.btnNextTeam)
        Me.grpSelAsss.Controls.Add(Me.btnPrevRef)
        Me.grpSelAsss.Controls.Add(Me.btnNextRef)
        Me.grpSelAsss.Controls.Add(Me.lblGamesGridTitle)
        Me.grpSelAsss.Controls.Add(Me.Label22)
        Me.grpSelAsss.Controls.Add(Me.cmbSiteAsss)
        Me.grpSelAsss.Controls.Add(Me.Label26)
        Me.grpSelAsss.Controls.Add(Me.cmbRefAsss)
        Me.grpSelAsss.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpSelAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelAsss.Location = New System.Drawing.Point(0, 62)
        Me.grpSelAsss.Name = "grpSelAsss"
        Me.grpSelAsss.Size = New System.Drawing.Size(1317, 95)
        Me.grpSelAsss.TabIndex = 61
        Me.grpSelAsss.TabStop = False
        '
        'rbJobs
        '
        Me.rbJobs.AutoSize = True
        Me.rbJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbJobs.Location = New System.Drawing.Point(115, 59)
        Me.rbJobs.Name = "rbJobs"
        Me.rbJobs.Size = New System.Drawing.Size(47, 17)
        Me.rbJobs.TabIndex = 32
        Me.rbJobs.Text = "Jobs"
        Me.ToolTip1.SetToolTip(Me.rbJobs, "List Jobs when only CustomerSite is selected.")
        Me.rbJobs.UseVisualStyleBackColor = True
        '
        'rbAssignments
        '
        Me.rbAssignments.AutoSize = True
        Me.rbAssignments.Checked = True
        Me.rbAssignments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAssignments.Location = New System.Drawing.Point(11, 59)
        Me.rbAssignments.Name = "rbAssignments"
        Me.rbAssignments.Size = New System.Drawing.Size(84, 17)
        Me.rbAssignments.TabIndex = 31
        Me.rbAssignments.TabStop = True
        Me.rbAssignments.Text = "Assignments"
        Me.ToolTip1.SetToolTip(Me.rbAssignments, "List Assignments when only CustomerSite is selected.")
        Me.rbAssignments.UseVisualStyleBackColor = True
        '
        'btnPrevTeam
        '
        Me.btnPrevTeam.Image = My.Resources.Resources.tsbPrevious_Image
        Me.btnPrevTeam.Location = New System.Drawing.Point(251, 30)
        Me.btnPrevTeam.Name = "btnPrevTeam"
        Me.btnPrevTeam.Size = New System.Drawing.Size(40, 23)
        Me.btnPrevTeam.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.btnPrevTeam, "Previous Site")
        Me.btnPrevTeam.UseVisualStyleBackColor = True
        '
        'btnNextTeam
        '
        Me.btnNextTeam.Image = My.Resources.Resources.tsbNext_Image
        Me.btnNextTeam.Location = New System.Drawing.Point(291, 30)
        Me.btnNextTeam.Name = "btnNextTeam"
        Me.btnNextTeam.Size = New System.Drawing.Size(40, 23)
        Me.btnNextTeam.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.btnNextTeam, "Next Site")
        Me.btnNextTeam.UseVisualStyleBackColor = True
        '
        'btnPrevRef
        '
        Me.btnPrevRef.Image = My.Resources.Resources.tsbPrevious_Image
        Me.btnPrevRef.Location = New System.Drawing.Point(503, 30)
        Me.btnPrevRef.Name = "btnPrevRef"
        Me.btnPrevRef.Size = New System.Drawing.Size(40, 23)
        Me.btnPrevRef.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.btnPrevRef, "Previous Employee")
        Me.btnPrevRef.UseVisualStyleBackColor = True
        '
        'btnNextRef
        '
        Me.btnNextRef.Image = My.Resources.Resources.tsbNext_Image
        Me.btnNextRef.Location = New System.Drawing.Point(543, 30)
        Me.btnNextRef.Name = "btnNextRef"
        Me.btnNextRef.Size = New System.Drawing.Size(40, 23)
        Me.btnNextRef.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.btnNextRef, "Next Employee")
        Me.btnNextRef.UseVisualStyleBackColor = True
        '
        'lblGamesGridTitle
        '
        Me.lblGamesGridTitle.AutoSize = True
        Me.lblGamesGridTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGamesGridTitle.Location = New System.Drawing.Point(624, 33)
        Me.lblGamesGridTitle.Name = "lblGamesGridTitle"
        Me.lblGamesGridTitle.Size = New System.Drawing.Size(99, 20)
        Me.lblGamesGridTitle.TabIndex = 24
        Me.lblGamesGridTitle.Text = "grid Heading"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(11, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(228, 16)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "CustomerSite"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSiteAsss
        '
        Me.cmbSiteAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSiteAsss.Location = New System.Drawing.Point(11, 32)
        Me.cmbSiteAsss.Name = "cmbSiteAsss"
        Me.cmbSiteAsss.Size = New System.Drawing.Size(228, 21)
        Me.cmbSiteAsss.TabIndex = 19
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(361, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(131, 16)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Employee"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbRefAsss
        '
        Me.cmbRefAsss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRefAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRefAsss.Location = New System.Drawing.Point(361, 32)
        Me.cmbRefAsss.Name = "cmbRefAsss"
        Me.cmbRefAsss.Size = New System.Drawing.Size(131, 21)
        Me.cmbRefAsss.TabIndex = 5
        '
        'HP
        '
        Me.HP.HelpNamespace = "C:\VELLENIX\Dev\RefSched\RefSchedHelp.chm"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Location = New System.Drawing.Point(0, 157)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(1317, 202)
        Me.WebBrowser.TabIndex = 62
        '
        'formCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1317, 359)
        Me.Controls.Add(Me.WebBrowser)
        Me.Controls.Add(Me.grpSelAsss)
        Me.Controls.Add(Me.TS)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formCalendar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Schedule Calendar"
        Me.TS.ResumeLayout(False)
        Me.TS.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grpSelAsss.ResumeLayout(False)
        Me.grpSelAsss.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TS As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiPrinterSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefSchedulerWebPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefSchedulerOnlineViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactBraveLioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpSelAsss As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbSiteAsss As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbRefAsss As System.Windows.Forms.ComboBox
    Friend WithEvents tsbFirstMonth As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPreviousMonth As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNextMonth As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLastMonth As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblGamesGridTitle As System.Windows.Forms.Label
    Friend WithEvents HP As System.Windows.Forms.HelpProvider
    Friend WithEvents tsbView As System.Windows.Forms.ToolStripButton
    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents btnPrevRef As System.Windows.Forms.Button
    Friend WithEvents btnNextRef As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnPrevTeam As System.Windows.Forms.Button
    Friend WithEvents btnNextTeam As System.Windows.Forms.Button
    Friend WithEvents rbJobs As System.Windows.Forms.RadioButton
    Friend WithEvents rbAssignments As System.Windows.Forms.RadioButton
End Class
